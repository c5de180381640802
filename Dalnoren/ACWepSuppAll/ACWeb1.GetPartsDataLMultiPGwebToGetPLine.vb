' Sends part-lookup requests to a remote SOAP service and returns each answer as a
' System.Data.DataSet, either by blocking or through a completion event. Every operation has the
' same shape. A blocking function packs its arguments into an object array in declared order,
' calls Invoke and casts the first result. A short Async overload forwards with a Nothing user
' state. The full Async overload lazily creates a per-instance callback and calls InvokeAsync. A
' private handler then rewraps the base-class completion data into the operation's own event args
' and raises its event.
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
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLMultiPGCOMPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' The callback delegate is created only on the first asynchronous call of this
            ' operation on this instance and then reused, so every later call completes through
            ' the same handler without allocating a new delegate.
            If (Me.GetPartsDataLMultiPGCOMPOperationCompleted Is Nothing) Then
                ' AddressOf binds the handler to this instance, so the completion event is raised
                ' on the same ACWeb1 object that started the request.
                Me.GetPartsDataLMultiPGCOMPOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGCOMPOperationCompleted
            End If
            ' Eleven values go out here, with UserName and PassWord in the first two slots. The
            ' string names the operation that InvokeAsync looks up by method name, and the array
            ' is matched to that method's parameters by position, so the name and the order must
            ' agree with it exactly. InvokeAsync returns at once, and any error or cancellation
            ' arrives only through the callback.
            Me.InvokeAsync("GetPartsDataLMultiPGCOMP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGCOMPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the request started above finishes. The argument is typed Object because of
        ''' the SendOrPostCallback signature, and it carries the InvokeCompletedEventArgs built by
        ''' the base class.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGCOMPOperationCompleted(ByVal arg As Object)
            ' GetPartsDataLMultiPGCOMPCompletedEvent is the backing field VB creates for the
            ' event, and testing it skips building event args when nobody has subscribed.
            ' RaiseEvent alone would also do nothing without handlers, so this test only saves an
            ' allocation.
            If (Not (Me.GetPartsDataLMultiPGCOMPCompletedEvent) Is Nothing) Then
                ' A failed request does not throw at this point; the failure travels in
                ' invokeArgs.Error, and a cancelled one is flagged in invokeArgs.Cancelled.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed through unchanged, so
                ' subscribers see exactly what the base class reported, including the userState
                ' given when the call was started.
                RaiseEvent GetPartsDataLMultiPGCOMPCompleted(Me, New GetPartsDataLMultiPGCOMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPartsDataLMultiPGweb", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGweb(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Invoke serializes the array in parameter order, blocks the calling thread until the
            ' reply arrives, and returns the response values with the method's return value at
            ' index 0. A SOAP fault or transport failure surfaces here as an exception, not as a
            ' returned value.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGweb", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' For example, a reply carrying one DataSet gives results = {ds}, so results(0) is
            ' that DataSet. If the returned value is empty, results(0) is Nothing and CType yields
            ' Nothing, so callers should test for Nothing before reading tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLMultiPGwebAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            ' Forwards with userState Nothing, so handlers of the completed event cannot tell
            ' apart overlapping calls made through this overload by their UserState.
            Me.GetPartsDataLMultiPGwebAsync(ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLMultiPGwebAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' Same one-time lazy setup as the other operations; the field belongs to the instance,
            ' so two ACWeb1 objects each build their own delegate.
            If (Me.GetPartsDataLMultiPGwebOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGwebOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGwebOperationCompleted
            End If
            ' Nine values and no credentials, in the same order as the blocking
            ' GetPartsDataLMultiPGweb. Adding or reordering a parameter there needs the same
            ' change in this array, in the blocking array, and in the short overload's forwarding
            ' call.
            Me.InvokeAsync("GetPartsDataLMultiPGweb", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGwebOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPartsDataLMultiPGweb. Under the event-based pattern that
        ''' InvokeAsync follows, it is posted through the synchronization context captured when the
        ''' call began, or runs on a worker thread if there was none.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGwebOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGwebCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation-specific event args receive the raw Results array; index 0 holds
                ' the DataSet when the call succeeded.
                RaiseEvent GetPartsDataLMultiPGwebCompleted(Me, New GetPartsDataLMultiPGwebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPartsDataLMultiPGwebCOMP", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGwebCOMP(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Takes the same argument list as GetPartsDataLMultiPGweb but addresses the
            ' GetPartsDataLMultiPGwebCOMP operation. At this level the only differences are the
            ' operation name here and the SOAP action in the attribute above.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGwebCOMP", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' As with the other blocking calls, an empty returned value passes through as Nothing
            ' rather than raising an error.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLMultiPGwebCOMPAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            ' Forwards with a Nothing user state to the ten-argument overload below, which holds
            ' the actual request logic.
            Me.GetPartsDataLMultiPGwebCOMPAsync(ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLMultiPGwebCOMPAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGwebCOMPOperationCompleted Is Nothing) Then
                ' Sets up this operation's own callback field, separate from
                ' GetPartsDataLMultiPGweb's, so completions of the two operations never cross over
                ' to each other's events.
                Me.GetPartsDataLMultiPGwebCOMPOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGwebCOMPOperationCompleted
            End If
            ' The operation name passed here must match the blocking function's name, because
            ' InvokeAsync uses that method's SOAP settings to build the request.
            Me.InvokeAsync("GetPartsDataLMultiPGwebCOMP", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGwebCOMPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGwebCOMPOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached to GetPartsDataLMultiPGwebCOMPCompleted.
            If (Not (Me.GetPartsDataLMultiPGwebCOMPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGwebCOMPCompleted(Me, New GetPartsDataLMultiPGwebCOMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPartsDataLCOMP", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLCOMP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' SubPg fills the first slot where the MultiPG calls send ProdG. Because the attribute
            ' uses the wrapped literal style, the service receives each value as an element named
            ' after its parameter, so renaming a parameter changes what goes on the wire.
            Dim results() As Object = Me.Invoke("GetPartsDataLCOMP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' The result is cast the same way as in the other calls: one DataSet at index 0, or
            ' Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLCOMPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            ' Passes Nothing as the user state; callers that need to match completions to requests
            ' should use the overload that takes userState.
            Me.GetPartsDataLCOMPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLCOMPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLCOMPOperationCompleted Is Nothing) Then
                ' The delegate field is only ever assigned, never cleared, so after the first
                ' asynchronous GetPartsDataL call it stays set for the instance's lifetime.
                Me.GetPartsDataLCOMPOperationCompleted = AddressOf Me.OnGetPartsDataLCOMPOperationCompleted
            End If
            ' The array order SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft
            ' mirrors GetPartsDataL; EngS goes out as a Double and every other value as a String.
            Me.InvokeAsync("GetPartsDataLCOMP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLCOMPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLCOMPOperationCompleted(ByVal arg As Object)
            ' A subscriber added after the call started but before completion still receives the
            ' event, because the field is read only at completion time.
            If (Not (Me.GetPartsDataLCOMPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLCOMPCompleted(Me, New GetPartsDataLCOMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPartsDataL", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataL(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' The year bounds StYr and EdYr are sent as strings exactly as given; nothing here
            ' checks or parses them.
            Dim results() As Object = Me.Invoke("GetPartsDataL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' If the service's response shape ever changed so that index 0 were not a DataSet,
            ' this CType would throw InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            ' Short form for callers that do not need to match completions to requests by state.
            Me.GetPartsDataLAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLOperationCompleted Is Nothing) Then
                ' This handler raises GetPartsDataLCompleted only; each operation has its own
                ' handler and event.
                Me.GetPartsDataLOperationCompleted = AddressOf Me.OnGetPartsDataLOperationCompleted
            End If
            ' Uses the same nine-value layout as the blocking call above.
            Me.InvokeAsync("GetPartsDataL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion event args are built fresh for each finished call, so handlers
                ' may keep them without them being reused.
                RaiseEvent GetPartsDataLCompleted(Me, New GetPartsDataLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPartsDataLAP", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLAP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' GetPartsDataLAP has the same signature as GetPartsDataL; only the operation name and
            ' the SOAP action differ.
            Dim results() As Object = Me.Invoke("GetPartsDataLAP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' An empty returned value yields Nothing here.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLAPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            ' Forwards with a Nothing user state.
            Me.GetPartsDataLAPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLAPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLAPOperationCompleted Is Nothing) Then
                ' The callback is created once and then reused for later GetPartsDataLAP calls.
                Me.GetPartsDataLAPOperationCompleted = AddressOf Me.OnGetPartsDataLAPOperationCompleted
            End If
            ' The nine values are sent in the same order as in the blocking GetPartsDataLAP.
            Me.InvokeAsync("GetPartsDataLAP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLAPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLAPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLAPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event passes on whatever the base class reported, including a set Error on
                ' failure.
                RaiseEvent GetPartsDataLAPCompleted(Me, New GetPartsDataLAPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPartsDataLUP", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLUP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' GetPartsDataLUP also keeps the nine-value layout, with Ft in the last slot at index
            ' 8.
            Dim results() As Object = Me.Invoke("GetPartsDataLUP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Index 0 holds the return value; no response parameters follow it for this operation.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLUPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            ' Forwards with a Nothing user state, like the other short overloads.
            Me.GetPartsDataLUPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLUPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLUPOperationCompleted Is Nothing) Then
                ' Lazy one-time creation of the GetPartsDataLUP callback.
                Me.GetPartsDataLUPOperationCompleted = AddressOf Me.OnGetPartsDataLUPOperationCompleted
            End If
            ' Must stay in step with the blocking GetPartsDataLUP array if parameters change.
            Me.InvokeAsync("GetPartsDataLUP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLUPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLUPOperationCompleted(ByVal arg As Object)
            ' No event args are allocated when nothing has subscribed.
            If (Not (Me.GetPartsDataLUPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLUPCompleted(Me, New GetPartsDataLUPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPartsDataLECP", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLECP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' GetPartsDataLECP takes the same parameters as GetPartsDataL, addressed to its own
            ' operation name.
            Dim results() As Object = Me.Invoke("GetPartsDataLECP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Returns Nothing when the reply carries an empty value.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLECPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLECPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLECPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLECPOperationCompleted Is Nothing) Then
                ' Reused callback for every asynchronous GetPartsDataLECP call on this instance.
                Me.GetPartsDataLECPOperationCompleted = AddressOf Me.OnGetPartsDataLECPOperationCompleted
            End If
            ' InvokeAsync returns immediately, and the DataSet arrives later in
            ' GetPartsDataLECPCompleted.
            Me.InvokeAsync("GetPartsDataLECP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLECPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLECPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLECPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded so that subscribers can tell a failed or
                ' cancelled call from one that succeeded.
                RaiseEvent GetPartsDataLECPCompleted(Me, New GetPartsDataLECPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPartsDataLECPTEST", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLECPTEST(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' GetPartsDataLECPTEST matches GetPartsDataLECP in its arguments; only the operation
            ' name and the SOAP action differ.
            Dim results() As Object = Me.Invoke("GetPartsDataLECPTEST", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLECPTESTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            ' Forwards with a Nothing user state.
            Me.GetPartsDataLECPTESTAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPartsDataLECPTESTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLECPTESTOperationCompleted Is Nothing) Then
                Me.GetPartsDataLECPTESTOperationCompleted = AddressOf Me.OnGetPartsDataLECPTESTOperationCompleted
            End If
            ' The nine-value array follows the order of the blocking GetPartsDataLECPTEST.
            Me.InvokeAsync("GetPartsDataLECPTEST", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLECPTESTOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLECPTESTOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLECPTESTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when a handler exists, as in every completion handler in this class.
                RaiseEvent GetPartsDataLECPTESTCompleted(Me, New GetPartsDataLECPTESTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPartsSec", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSec(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String) As System.Data.DataSet
            ' Sec takes the ninth slot where the other calls send Ft. The array still has nine
            ' elements, so index 8 now carries Sec.
            Dim results() As Object = Me.Invoke("GetPartsSec", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec})
            ' The same DataSet-at-index-0 rule applies, and an empty value yields Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPartsSecAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String)
            ' The short overload keeps Sec in the same position and adds a Nothing user state.
            Me.GetPartsSecAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPartsSecAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal userState As Object)
            If (Me.GetPartsSecOperationCompleted Is Nothing) Then
                Me.GetPartsSecOperationCompleted = AddressOf Me.OnGetPartsSecOperationCompleted
            End If
            ' The array must list Sec last to match the blocking GetPartsSec parameters.
            Me.InvokeAsync("GetPartsSec", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec}, Me.GetPartsSecOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsSecCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetPartsSecCompleted with the base class's outcome passed through
                ' unchanged.
                RaiseEvent GetPartsSecCompleted(Me, New GetPartsSecCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPartsSecL", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecL(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String) As System.Data.DataSet
            ' GetPartsSecL shares GetPartsSec's nine parameters but is sent to its own operation.
            Dim results() As Object = Me.Invoke("GetPartsSecL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPartsSecLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String)
            Me.GetPartsSecLAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPartsSecLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal userState As Object)
            If (Me.GetPartsSecLOperationCompleted Is Nothing) Then
                ' GetPartsSecL has its own callback field, created on its first asynchronous call.
                Me.GetPartsSecLOperationCompleted = AddressOf Me.OnGetPartsSecLOperationCompleted
            End If
            Me.InvokeAsync("GetPartsSecL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec}, Me.GetPartsSecLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsSecLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Completion data for GetPartsSecL reaches subscribers only through this event.
                RaiseEvent GetPartsSecLCompleted(Me, New GetPartsSecLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPartsSecLFT", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFT(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String) As System.Data.DataSet
            ' Ten values go out, with Sec at index 8 and FT at index 9. Only the eleven-value
            ' GetPartsDataLMultiPGCOMP call sends more.
            Dim results() As Object = Me.Invoke("GetPartsSecLFT", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT})
            ' A ten-parameter request still returns a single DataSet at index 0.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPartsSecLFTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String)
            ' Passes all ten values plus Nothing, keeping FT after Sec.
            Me.GetPartsSecLFTAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPartsSecLFTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal userState As Object)
            If (Me.GetPartsSecLFTOperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTOperationCompleted = AddressOf Me.OnGetPartsSecLFTOperationCompleted
            End If
            ' The array length of ten must match the blocking GetPartsSecLFT; a shorter or
            ' reordered array would send values under the wrong element names.
            Me.InvokeAsync("GetPartsSecLFT", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT}, Me.GetPartsSecLFTOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLFTOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsSecLFTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the base class outcome for GetPartsSecLFT.
                RaiseEvent GetPartsSecLFTCompleted(Me, New GetPartsSecLFTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPGrp", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPGrp() As System.Data.DataSet
            ' New Object(-1) {} declares an array with upper bound -1, which means zero elements,
            ' so the request body carries no parameters.
            Dim results() As Object = Me.Invoke("GetPGrp", New Object(-1) {})
            ' Even with no inputs, the DataSet comes back at index 0.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPGrpAsync()
            ' Forwards with a Nothing user state.
            Me.GetPGrpAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPGrpAsync(ByVal userState As Object)
            If (Me.GetPGrpOperationCompleted Is Nothing) Then
                Me.GetPGrpOperationCompleted = AddressOf Me.OnGetPGrpOperationCompleted
            End If
            ' Sends the same zero-element array, so only the operation name, the callback and
            ' userState distinguish this asynchronous call.
            Me.InvokeAsync("GetPGrp", New Object(-1) {}, Me.GetPGrpOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPGrpOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPGrpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetPGrpCompleted with the results of the parameterless request.
                RaiseEvent GetPGrpCompleted(Me, New GetPGrpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWeb/GetPLine", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPLine(ByVal GrpC As String) As System.Data.DataSet
            ' GrpC is the only value sent; its position 0 in the array corresponds to the single
            ' parameter that GetPLine declares.
            Dim results() As Object = Me.Invoke("GetPLine", New Object() {GrpC})
            ' The reply's DataSet sits at index 0, and an empty value gives Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPLineAsync(ByVal GrpC As String)
            ' Forwards to the overload that takes a userState, passing Nothing, so completion
            ' handlers see UserState as Nothing for calls made this way.
            Me.GetPLineAsync(GrpC, Nothing)
        End Sub
        
    End Class
    
End Namespace
