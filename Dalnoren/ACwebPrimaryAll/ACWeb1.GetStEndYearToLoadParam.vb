' Wraps each remote SOAP operation of the service in three members: a blocking function, a pair of
' async starters and a private completion handler. The blocking function passes the operation name
' and an argument array to the base class Invoke, which sends the request, waits for the reply and
' returns the deserialized values as an array whose first entry is the return value. The async
' starters build the same array and pass it to InvokeAsync together with a callback delegate,
' which each operation caches in its own OperationCompleted field the first time it is called.
' When the reply arrives, the handler unpacks the base class's InvokeCompletedEventArgs into the
' operation's typed completed-event arguments and raises that operation's Completed event. Async
' callers must attach the Completed handler before starting a call, because a reply that arrives
' with no handler attached is dropped.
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
        ''' Receives the finished async call from the base class. The callback is typed as Object
        ''' because it is a SendOrPostCallback, so the argument has to be cast back before use.
        ''' </summary>
        Private Sub OnGetSPrefAllOperationCompleted(ByVal arg As Object)
            ' GetSPrefAllCompletedEvent is the hidden backing field Visual Basic creates for the
            ' GetSPrefAllCompleted event. It is Nothing while no handler is attached, and in that
            ' case the reply is discarded without building any event arguments.
            If (Not (Me.GetSPrefAllCompletedEvent) Is Nothing) Then
                ' The base class always passes an InvokeCompletedEventArgs here, and this is the
                ' only thing that calls the handler. If anything else were passed, CType would
                ' throw InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied as they are. When the call
                ' failed, Error holds the exception and Results is not usable, so a handler has to
                ' check Error and Cancelled before reading the result.
                RaiseEvent GetSPrefAllCompleted(Me, New GetSPrefAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetStEndYear", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStEndYear(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal sty As String) As System.Data.DataSet
            ' The five values go into the request in the same order as the parameters of this
            ' function. Invoke matches array entries to the method's declared parameters by
            ' position, so reordering either the array or the signature would send values under
            ' the wrong element names.
            Dim results() As Object = Me.Invoke("GetStEndYear", New Object() {mfg, model, smod, engs, sty})
            ' Entry 0 of the reply array is the return value. An empty or nil reply element gives
            ' Nothing, which CType passes through as a Nothing DataSet instead of throwing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStEndYearAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal sty As String)
            ' Passing Nothing as userState means the completed event's UserState will be Nothing.
            ' That makes two overlapping GetStEndYear calls started this way impossible to tell
            ' apart in the handler.
            Me.GetStEndYearAsync(mfg, model, smod, engs, sty, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStEndYearAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal sty As String, ByVal userState As Object)
            ' The delegate is created only on the first async call and reused after that. The
            ' field has to be set before InvokeAsync runs, because InvokeAsync is handed the
            ' field's current value.
            If (Me.GetStEndYearOperationCompleted Is Nothing) Then
                Me.GetStEndYearOperationCompleted = AddressOf Me.OnGetStEndYearOperationCompleted
            End If
            ' InvokeAsync returns at once. The reply is later delivered to the callback through
            ' the synchronization context that was current at this call, so in a UI app the
            ' Completed event fires on the thread that started the call.
            Me.InvokeAsync("GetStEndYear", New Object() {mfg, model, smod, engs, sty}, Me.GetStEndYearOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same unpacking as the other completion handlers, wrapped into
        ''' GetStEndYearCompletedEventArgs so the handler receives the DataSet result.
        ''' </summary>
        Private Sub OnGetStEndYearOperationCompleted(ByVal arg As Object)
            ' Skips all work when no GetStEndYearCompleted handler is attached at the moment the
            ' reply arrives.
            If (Not (Me.GetStEndYearCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Any exception thrown by a subscriber propagates out of this handler into the
                ' base class callback, not back to the code that started the call.
                RaiseEvent GetStEndYearCompleted(Me, New GetStEndYearCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSubGrp", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSubGrp(ByVal PCode As String) As System.Data.DataSet
            ' A single string goes into the request under the element name PCode. A Nothing value
            ' is still sent, as an omitted or nil element, and the service decides how to treat
            ' it.
            Dim results() As Object = Me.Invoke("GetSubGrp", New Object() {PCode})
            ' Returns the DataSet exactly as deserialized. No check is made that it contains any
            ' tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSubGrpAsync(ByVal PCode As String)
            ' Forwards to the two-argument overload with no user state.
            Me.GetSubGrpAsync(PCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSubGrpAsync(ByVal PCode As String, ByVal userState As Object)
            ' Same lazy, one-time creation of the callback delegate as for the other operations.
            If (Me.GetSubGrpOperationCompleted Is Nothing) Then
                Me.GetSubGrpOperationCompleted = AddressOf Me.OnGetSubGrpOperationCompleted
            End If
            ' A one-element argument array, whose order matches GetSubGrp(PCode).
            Me.InvokeAsync("GetSubGrp", New Object() {PCode}, Me.GetSubGrpOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetSubGrpCompleted only when a subscriber exists.
        ''' </summary>
        Private Sub OnGetSubGrpOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSubGrpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The result stays inside invokeArgs.Results until the event arguments expose it
                ' to the handler.
                RaiseEvent GetSubGrpCompleted(Me, New GetSubGrpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllSuppWEB", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllSuppWEB(ByVal mamc As String) As System.Data.DataSet
            ' The mamc value travels under its parameter name as the only child of the
            ' GetAllSuppWEB request element.
            Dim results() As Object = Me.Invoke("GetAllSuppWEB", New Object() {mamc})
            ' Like the other DataSet operations, a missing return element produces Nothing here,
            ' not an exception.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAllSuppWEBAsync(ByVal mamc As String)
            ' Forwards with a Nothing userState.
            Me.GetAllSuppWEBAsync(mamc, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAllSuppWEBAsync(ByVal mamc As String, ByVal userState As Object)
            ' The delegate field is set up only once per proxy instance, so repeated calls share
            ' one callback.
            If (Me.GetAllSuppWEBOperationCompleted Is Nothing) Then
                Me.GetAllSuppWEBOperationCompleted = AddressOf Me.OnGetAllSuppWEBOperationCompleted
            End If
            ' Starts the request without blocking. Failures are reported through the Error
            ' property of the completed event, not thrown from here.
            Me.InvokeAsync("GetAllSuppWEB", New Object() {mamc}, Me.GetAllSuppWEBOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetAllSuppWEB.
        ''' </summary>
        Private Sub OnGetAllSuppWEBOperationCompleted(ByVal arg As Object)
            ' With no attached handler, the finished result is discarded.
            If (Not (Me.GetAllSuppWEBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps all four values from the base class arguments into the typed
                ' GetAllSuppWEBCompletedEventArgs.
                RaiseEvent GetAllSuppWEBCompleted(Me, New GetAllSuppWEBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSupp", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSupp(ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' SYBEMEXCode is sent under that element name. GetSuppNew uses the same name, so the two
            ' requests differ only in their operation name.
            Dim results() As Object = Me.Invoke("GetSupp", New Object() {SYBEMEXCode})
            ' A SOAP fault from the service is thrown by Invoke before this line is reached, so
            ' this cast runs only on a successful reply.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSuppAsync(ByVal SYBEMEXCode As String)
            ' Forwards with a Nothing userState.
            Me.GetSuppAsync(SYBEMEXCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSuppAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' The GetSupp callback field is filled only on first use.
            If (Me.GetSuppOperationCompleted Is Nothing) Then
                Me.GetSuppOperationCompleted = AddressOf Me.OnGetSuppOperationCompleted
            End If
            ' Sends the same single SYBEMEXCode element as the blocking GetSupp.
            Me.InvokeAsync("GetSupp", New Object() {SYBEMEXCode}, Me.GetSuppOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the GetSupp reply to subscribers.
        ''' </summary>
        Private Sub OnGetSuppOperationCompleted(ByVal arg As Object)
            ' Handler-presence check on the event's backing field.
            If (Not (Me.GetSuppCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read the DataSet from GetSuppCompletedEventArgs after checking Error.
                RaiseEvent GetSuppCompleted(Me, New GetSuppCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSuppDetails", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSuppDetails() As System.Data.DataSet
            ' New Object(-1) {} has an upper bound of -1, so it is a zero-length array. The
            ' request element for GetSuppDetails is therefore sent with no child elements, to
            ' match the function's empty parameter list.
            Dim results() As Object = Me.Invoke("GetSuppDetails", New Object(-1) {})
            ' Entry 0 is still the return value, even though no arguments were sent.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSuppDetailsAsync()
            ' The parameterless async overload forwards with a Nothing userState.
            Me.GetSuppDetailsAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSuppDetailsAsync(ByVal userState As Object)
            ' Lazily creates the GetSuppDetails callback delegate.
            If (Me.GetSuppDetailsOperationCompleted Is Nothing) Then
                Me.GetSuppDetailsOperationCompleted = AddressOf Me.OnGetSuppDetailsOperationCompleted
            End If
            ' Same zero-length argument array as the blocking call. Passing a non-empty array here
            ' would not match the operation's parameter list.
            Me.InvokeAsync("GetSuppDetails", New Object(-1) {}, Me.GetSuppDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSuppDetails.
        ''' </summary>
        Private Sub OnGetSuppDetailsOperationCompleted(ByVal arg As Object)
            ' Returns early when nobody is subscribed.
            If (Not (Me.GetSuppDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments carry the DataSet result.
                RaiseEvent GetSuppDetailsCompleted(Me, New GetSuppDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSuppNew", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSuppNew(ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' The request carries one SYBEMEXCode element under the GetSuppNew operation name.
            Dim results() As Object = Me.Invoke("GetSuppNew", New Object() {SYBEMEXCode})
            ' Cast to DataSet. With Option Strict Off, CType would throw only if the deserialized
            ' object were some other type.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSuppNewAsync(ByVal SYBEMEXCode As String)
            ' Forwards with no user state.
            Me.GetSuppNewAsync(SYBEMEXCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSuppNewAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' The callback is cached in GetSuppNewOperationCompleted, so it is separate from the
            ' GetSupp callback even though the two requests have the same shape.
            If (Me.GetSuppNewOperationCompleted Is Nothing) Then
                Me.GetSuppNewOperationCompleted = AddressOf Me.OnGetSuppNewOperationCompleted
            End If
            ' Starts GetSuppNew asynchronously.
            Me.InvokeAsync("GetSuppNew", New Object() {SYBEMEXCode}, Me.GetSuppNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSuppNew.
        ''' </summary>
        Private Sub OnGetSuppNewOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when there are no handlers.
            If (Not (Me.GetSuppNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetSuppNewCompleted with the copied result, error, cancellation flag and
                ' user state.
                RaiseEvent GetSuppNewCompleted(Me, New GetSuppNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSuppPref", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSuppPref(ByVal SubGrp As String, ByVal CustCode As String) As System.Data.DataSet
            ' SubGrp comes first and CustCode second. Swapping them here or in the signature sends
            ' each value under the other's element name.
            Dim results() As Object = Me.Invoke("GetSuppPref", New Object() {SubGrp, CustCode})
            ' Returns the deserialized DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String)
            ' Two-argument form that forwards with a Nothing userState.
            Me.GetSuppPrefAsync(SubGrp, CustCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String, ByVal userState As Object)
            ' One-time setup of the GetSuppPref callback.
            If (Me.GetSuppPrefOperationCompleted Is Nothing) Then
                Me.GetSuppPrefOperationCompleted = AddressOf Me.OnGetSuppPrefOperationCompleted
            End If
            ' The async argument order matches the blocking call.
            Me.InvokeAsync("GetSuppPref", New Object() {SubGrp, CustCode}, Me.GetSuppPrefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSuppPref.
        ''' </summary>
        Private Sub OnGetSuppPrefOperationCompleted(ByVal arg As Object)
            ' Backing-field check for GetSuppPrefCompleted.
            If (Not (Me.GetSuppPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the copied values into the typed GetSuppPref event arguments.
                RaiseEvent GetSuppPrefCompleted(Me, New GetSuppPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetTm", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTm() As System.Data.DataSet
            ' No arguments, so a zero-length array is sent.
            Dim results() As Object = Me.Invoke("GetTm", New Object(-1) {})
            ' The GetTm result comes back as a DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTmAsync()
            ' Forwards with a Nothing userState.
            Me.GetTmAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTmAsync(ByVal userState As Object)
            ' Lazy creation of the GetTm callback.
            If (Me.GetTmOperationCompleted Is Nothing) Then
                Me.GetTmOperationCompleted = AddressOf Me.OnGetTmOperationCompleted
            End If
            ' Starts GetTm with an empty argument array.
            Me.InvokeAsync("GetTm", New Object(-1) {}, Me.GetTmOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetTm.
        ''' </summary>
        Private Sub OnGetTmOperationCompleted(ByVal arg As Object)
            ' Does nothing when unsubscribed.
            If (Not (Me.GetTmCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetTmCompleted.
                RaiseEvent GetTmCompleted(Me, New GetTmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetYear", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetYear(ByVal mfg As String, ByVal modl As String, ByVal smod As String, ByVal engs As Double) As System.Data.DataSet
            ' engs is a Double here, while GetYears and GetStEndYear take it as a String. The
            ' serializer writes it in XML number form, so 2.0 goes out as "2", not in the current
            ' culture's format.
            Dim results() As Object = Me.Invoke("GetYear", New Object() {mfg, modl, smod, engs})
            ' Returns the DataSet reply.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetYearAsync(ByVal mfg As String, ByVal modl As String, ByVal smod As String, ByVal engs As Double)
            ' Forwards with a Nothing userState. The Double is passed on unchanged.
            Me.GetYearAsync(mfg, modl, smod, engs, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetYearAsync(ByVal mfg As String, ByVal modl As String, ByVal smod As String, ByVal engs As Double, ByVal userState As Object)
            ' Lazily creates the GetYear callback.
            If (Me.GetYearOperationCompleted Is Nothing) Then
                Me.GetYearOperationCompleted = AddressOf Me.OnGetYearOperationCompleted
            End If
            ' The Double is boxed into the Object array and serialized with the same number rules
            ' as in the blocking GetYear.
            Me.InvokeAsync("GetYear", New Object() {mfg, modl, smod, engs}, Me.GetYearOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetYear.
        ''' </summary>
        Private Sub OnGetYearOperationCompleted(ByVal arg As Object)
            ' Skipped when there is no GetYearCompleted handler.
            If (Not (Me.GetYearCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetYearCompleted with the copied values.
                RaiseEvent GetYearCompleted(Me, New GetYearCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetYears", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetYears(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String) As System.Data.DataSet
            ' Four strings, with engs sent as text. The caller formats it, unlike in GetYear.
            Dim results() As Object = Me.Invoke("GetYears", New Object() {mfg, model, smod, engs})
            ' Returns the DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetYearsAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String)
            ' Forwards with no user state.
            Me.GetYearsAsync(mfg, model, smod, engs, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetYearsAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal userState As Object)
            ' Lazily creates the GetYears callback.
            If (Me.GetYearsOperationCompleted Is Nothing) Then
                Me.GetYearsOperationCompleted = AddressOf Me.OnGetYearsOperationCompleted
            End If
            ' Same argument order as the blocking GetYears.
            Me.InvokeAsync("GetYears", New Object() {mfg, model, smod, engs}, Me.GetYearsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetYears.
        ''' </summary>
        Private Sub OnGetYearsOperationCompleted(ByVal arg As Object)
            ' Skipped without subscribers.
            If (Not (Me.GetYearsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetYearsCompleted.
                RaiseEvent GetYearsCompleted(Me, New GetYearsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/PartLookup", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartLookup(ByVal request As String) As String
            ' The request text is sent as one string element. The serializer escapes any markup
            ' characters, so it arrives as plain text, not nested XML.
            Dim results() As Object = Me.Invoke("PartLookup", New Object() {request})
            ' The reply is a String, not a DataSet, and a nil reply gives Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PartLookupAsync(ByVal request As String)
            ' Forwards with a Nothing userState.
            Me.PartLookupAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PartLookupAsync(ByVal request As String, ByVal userState As Object)
            ' Lazily creates the PartLookup callback.
            If (Me.PartLookupOperationCompleted Is Nothing) Then
                Me.PartLookupOperationCompleted = AddressOf Me.OnPartLookupOperationCompleted
            End If
            ' Starts PartLookup asynchronously.
            Me.InvokeAsync("PartLookup", New Object() {request}, Me.PartLookupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PartLookup.
        ''' </summary>
        Private Sub OnPartLookupOperationCompleted(ByVal arg As Object)
            ' Skipped with no subscribers.
            If (Not (Me.PartLookupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result is carried in PartLookupCompletedEventArgs.
                RaiseEvent PartLookupCompleted(Me, New PartLookupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/PartsPost", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartsPost(ByVal request As String) As String
            ' The same single-string request shape as PartLookup, sent under the PartsPost
            ' operation name.
            Dim results() As Object = Me.Invoke("PartsPost", New Object() {request})
            ' Returns the service's string reply.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PartsPostAsync(ByVal request As String)
            ' Forwards with no user state.
            Me.PartsPostAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PartsPostAsync(ByVal request As String, ByVal userState As Object)
            ' Lazily creates the PartsPost callback.
            If (Me.PartsPostOperationCompleted Is Nothing) Then
                Me.PartsPostOperationCompleted = AddressOf Me.OnPartsPostOperationCompleted
            End If
            ' Starts PartsPost. A fault or transport failure shows up later in the event's Error
            ' property.
            Me.InvokeAsync("PartsPost", New Object() {request}, Me.PartsPostOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PartsPost.
        ''' </summary>
        Private Sub OnPartsPostOperationCompleted(ByVal arg As Object)
            ' Skipped without handlers.
            If (Not (Me.PartsPostCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises PartsPostCompleted.
                RaiseEvent PartsPostCompleted(Me, New PartsPostCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/PrefReport", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PrefReport() As System.Data.DataSet
            ' A parameterless call, so a zero-length argument array is sent.
            Dim results() As Object = Me.Invoke("PrefReport", New Object(-1) {})
            ' Returns the DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PrefReportAsync()
            ' Forwards with a Nothing userState.
            Me.PrefReportAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PrefReportAsync(ByVal userState As Object)
            ' Lazily creates the PrefReport callback.
            If (Me.PrefReportOperationCompleted Is Nothing) Then
                Me.PrefReportOperationCompleted = AddressOf Me.OnPrefReportOperationCompleted
            End If
            ' Starts PrefReport.
            Me.InvokeAsync("PrefReport", New Object(-1) {}, Me.PrefReportOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PrefReport.
        ''' </summary>
        Private Sub OnPrefReportOperationCompleted(ByVal arg As Object)
            ' Skipped with no subscribers.
            If (Not (Me.PrefReportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises PrefReportCompleted.
                RaiseEvent PrefReportCompleted(Me, New PrefReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/PrefUnused", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PrefUnused() As System.Data.DataSet
            ' Another parameterless call, sent with an empty array.
            Dim results() As Object = Me.Invoke("PrefUnused", New Object(-1) {})
            ' Returns the DataSet reply.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PrefUnusedAsync()
            ' Forwards with no user state.
            Me.PrefUnusedAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PrefUnusedAsync(ByVal userState As Object)
            ' Lazily creates the PrefUnused callback.
            If (Me.PrefUnusedOperationCompleted Is Nothing) Then
                Me.PrefUnusedOperationCompleted = AddressOf Me.OnPrefUnusedOperationCompleted
            End If
            ' Starts PrefUnused.
            Me.InvokeAsync("PrefUnused", New Object(-1) {}, Me.PrefUnusedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PrefUnused.
        ''' </summary>
        Private Sub OnPrefUnusedOperationCompleted(ByVal arg As Object)
            ' Skipped when unsubscribed.
            If (Not (Me.PrefUnusedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises PrefUnusedCompleted.
                RaiseEvent PrefUnusedCompleted(Me, New PrefUnusedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/VersionCheck", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionCheck() As VerInfo
            ' Sends no arguments. The reply element is deserialized into a VerInfo, not a DataSet.
            Dim results() As Object = Me.Invoke("VersionCheck", New Object(-1) {})
            ' CType passes the deserialized VerInfo through unchanged.
            Return CType(results(0),VerInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VersionCheckAsync()
            ' Forwards with a Nothing userState.
            Me.VersionCheckAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersionCheckAsync(ByVal userState As Object)
            ' Lazily creates the VersionCheck callback.
            If (Me.VersionCheckOperationCompleted Is Nothing) Then
                Me.VersionCheckOperationCompleted = AddressOf Me.OnVersionCheckOperationCompleted
            End If
            ' Starts VersionCheck asynchronously.
            Me.InvokeAsync("VersionCheck", New Object(-1) {}, Me.VersionCheckOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for VersionCheck.
        ''' </summary>
        Private Sub OnVersionCheckOperationCompleted(ByVal arg As Object)
            ' Skipped with no subscribers.
            If (Not (Me.VersionCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises VersionCheckCompleted with the copied results.
                RaiseEvent VersionCheckCompleted(Me, New VersionCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/SaveParam", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveParam(ByVal UserName As String, ByVal Password As String, ByVal Keycode As String, ByVal Dat As String) As DalnoRenResponse
            ' Four strings, sent in signature order as UserName, Password, Keycode and Dat
            ' elements.
            Dim results() As Object = Me.Invoke("SaveParam", New Object() {UserName, Password, Keycode, Dat})
            ' DalnoRenResponse is filled by XML deserialization the same way. Members that do not
            ' match the reply's element names stay at their default values.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveParamAsync(ByVal UserName As String, ByVal Password As String, ByVal Keycode As String, ByVal Dat As String)
            ' Forwards with a Nothing userState.
            Me.SaveParamAsync(UserName, Password, Keycode, Dat, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveParamAsync(ByVal UserName As String, ByVal Password As String, ByVal Keycode As String, ByVal Dat As String, ByVal userState As Object)
            ' Lazily creates the SaveParam callback.
            If (Me.SaveParamOperationCompleted Is Nothing) Then
                Me.SaveParamOperationCompleted = AddressOf Me.OnSaveParamOperationCompleted
            End If
            ' Sends the same four values as the blocking SaveParam.
            Me.InvokeAsync("SaveParam", New Object() {UserName, Password, Keycode, Dat}, Me.SaveParamOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for SaveParam.
        ''' </summary>
        Private Sub OnSaveParamOperationCompleted(ByVal arg As Object)
            ' Skipped when nobody listens.
            If (Not (Me.SaveParamCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DalnoRenResponse object stays inside Results until the typed arguments
                ' expose it.
                RaiseEvent SaveParamCompleted(Me, New SaveParamCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/LoadParams", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadParams(ByVal UserName As String, ByVal Password As String) As System.Data.DataSet
            ' Two strings, UserName then Password, in declared order.
            Dim results() As Object = Me.Invoke("LoadParams", New Object() {UserName, Password})
            ' Returns the DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LoadParamsAsync(ByVal UserName As String, ByVal Password As String)
            ' Forwards with no user state.
            Me.LoadParamsAsync(UserName, Password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LoadParamsAsync(ByVal UserName As String, ByVal Password As String, ByVal userState As Object)
            ' Lazily creates the LoadParams callback.
            If (Me.LoadParamsOperationCompleted Is Nothing) Then
                Me.LoadParamsOperationCompleted = AddressOf Me.OnLoadParamsOperationCompleted
            End If
            ' Starts LoadParams asynchronously.
            Me.InvokeAsync("LoadParams", New Object() {UserName, Password}, Me.LoadParamsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for LoadParams.
        ''' </summary>
        Private Sub OnLoadParamsOperationCompleted(ByVal arg As Object)
            ' Skipped without subscribers.
            If (Not (Me.LoadParamsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadParamsCompleted.
                RaiseEvent LoadParamsCompleted(Me, New LoadParamsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/LoadParam", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadParam(ByVal UserName As String, ByVal Password As String, ByVal KeyCode As String) As String
            ' Three strings in declared order: UserName, Password and KeyCode.
            Dim results() As Object = Me.Invoke("LoadParam", New Object() {UserName, Password, KeyCode})
            ' The reply is a single String, and a nil reply gives Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LoadParamAsync(ByVal UserName As String, ByVal Password As String, ByVal KeyCode As String)
            ' Forwards to the LoadParamAsync overload that takes userState, passing Nothing so the
            ' completed event's UserState is Nothing.
            Me.LoadParamAsync(UserName, Password, KeyCode, Nothing)
        End Sub
        
    End Class
    
End Namespace
