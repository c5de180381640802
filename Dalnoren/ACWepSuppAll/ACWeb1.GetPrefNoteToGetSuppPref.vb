' Client-side proxy for a SOAP web service, built on SoapHttpClientProtocol. Each public function
' packs its arguments into a request, posts it and casts the decoded reply to a DataSet, a jagged
' string array or a raw XmlNode. Most operations come in three forms that share one name string: a
' blocking function that calls Invoke, a pair of Async overloads that call InvokeAsync and return
' at once, and a private completion handler. The first Async call for an operation stores that
' handler in a delegate field, and later calls reuse it. When a call finishes, the handler wraps
' the framework's InvokeCompletedEventArgs in an operation-specific args object and raises the
' matching Completed event.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts the call and returns before the reply arrives, so the outcome is seen only
        ''' through the GetPLineCompleted event. InvokeAsync finds the operation by the name
        ''' "GetPLine", so that string must match the synchronous proxy method whose SOAP attributes
        ''' describe the message.
        ''' </summary>
        Public Overloads Sub GetPLineAsync(ByVal GrpC As String, ByVal userState As Object)
            ' The completion delegate is built on the first async call and kept in the field, so
            ' later calls reuse the same delegate instead of creating a new one each time.
            If (Me.GetPLineOperationCompleted Is Nothing) Then
                Me.GetPLineOperationCompleted = AddressOf Me.OnGetPLineOperationCompleted
            End If
            ' The object array is matched to the operation's parameters by position, so its order
            ' must follow the declared parameter order. userState is returned unchanged in the
            ' event args and lets the caller tell this call apart from others, including when
            ' cancelling it through CancelAsync.
            Me.InvokeAsync("GetPLine", New Object() {GrpC}, Me.GetPLineOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the async call ends, whether it succeeded, faulted or was cancelled.
        ''' InvokeAsync posts it through the synchronization context captured when the call began,
        ''' so in a UI application it runs on the thread that started the call.
        ''' </summary>
        Private Sub OnGetPLineOperationCompleted(ByVal arg As Object)
            ' Reads the hidden backing field that Visual Basic generates for the GetPLineCompleted
            ' event. When no handler is attached, the result is dropped and no args object is
            ' built.
            If (Not (Me.GetPLineCompletedEvent) Is Nothing) Then
                ' The base class hands over an InvokeCompletedEventArgs, which carries the decoded
                ' results array, any exception, the cancelled flag and the caller's userState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Nothing is thrown on this path. A SOAP fault or network failure arrives in
                ' invokeArgs.Error and is passed on to subscribers, who must check Error and
                ' Cancelled before relying on the results.
                RaiseEvent GetPLineCompleted(Me, New GetPLineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute makes the parameters travel Literal and Wrapped: one element named after
        ''' the operation, with a child element per parameter named after the VB parameter. Renaming
        ''' SYBEMEXCode therefore changes what goes over the wire, and the service may no longer see the
        ''' value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetPrefNote", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPrefNote(ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' Invoke blocks until the reply is parsed and throws a SoapException when the service
            ' returns a fault, so a failed call surfaces here as an exception rather than as an
            ' empty DataSet.
            Dim results() As Object = Me.Invoke("GetPrefNote", New Object() {SYBEMEXCode})
            ' results(0) holds the decoded return value; later slots would hold ByRef parameters,
            ' and this operation has none. If the slot is Nothing, the cast passes Nothing through
            ' and the caller receives Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState. Without a userState, the event
        ''' handler cannot tell overlapping GetPrefNote calls apart.
        ''' </summary>
        Public Overloads Sub GetPrefNoteAsync(ByVal SYBEMEXCode As String)
            Me.GetPrefNoteAsync(SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the same message as the blocking GetPrefNote, but the reply goes to
        ''' OnGetPrefNoteOperationCompleted and then to GetPrefNoteCompleted instead of being
        ''' returned.
        ''' </summary>
        Public Overloads Sub GetPrefNoteAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetPrefNoteOperationCompleted Is Nothing) Then
                Me.GetPrefNoteOperationCompleted = AddressOf Me.OnGetPrefNoteOperationCompleted
            End If
            Me.InvokeAsync("GetPrefNote", New Object() {SYBEMEXCode}, Me.GetPrefNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPrefNoteOperationCompleted(ByVal arg As Object)
            ' Subscribers must be attached before the reply arrives, because a handler added after
            ' this check misses that result.
            If (Not (Me.GetPrefNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPrefNoteCompleted(Me, New GetPrefNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first attribute argument becomes the SOAPAction header. RequestNamespace and
        ''' ResponseNamespace set the namespace of the wrapper elements, and both must match what
        ''' the service expects or it will not recognise the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSecInfo", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecInfo(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String) As System.Data.DataSet
            ' UserName and Password travel as ordinary child elements of the request body, in this
            ' order, followed by Sdte and Edte. The proxy does not check or reformat the two date
            ' strings, so the caller's text is sent exactly as given.
            Dim results() As Object = Me.Invoke("GetSecInfo", New Object() {UserName, Password, Sdte, Edte})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards to the five-argument overload with Nothing as userState, so the request is
        ''' built in only one place.
        ''' </summary>
        Public Overloads Sub GetSecInfoAsync(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String)
            Me.GetSecInfoAsync(UserName, Password, Sdte, Edte, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sdte and Edte are both strings, so swapping them in the array below would still compile
        ''' and would send each value under the other's element name.
        ''' </summary>
        Public Overloads Sub GetSecInfoAsync(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String, ByVal userState As Object)
            If (Me.GetSecInfoOperationCompleted Is Nothing) Then
                Me.GetSecInfoOperationCompleted = AddressOf Me.OnGetSecInfoOperationCompleted
            End If
            Me.InvokeAsync("GetSecInfo", New Object() {UserName, Password, Sdte, Edte}, Me.GetSecInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSecInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecInfoCompleted(Me, New GetSecInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Ten parameters, sent in the style described above. The XML serializer writes the Double
        ''' Engs in invariant form, so 2.0 goes out as "2" and 1.6 as "1.6" whatever the client's
        ''' culture; each String argument is sent as given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSecOth", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecOth(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String) As System.Data.DataSet
            ' Array positions follow the declared order exactly: UserName, Password, Mamc, Sg,
            ' Mfg, Modl, Smod, Engs, StYr, EdYr. Index 7 carries the Double that the method
            ' declares for Engs.
            Dim results() As Object = Me.Invoke("GetSecOth", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Ten-argument convenience overload; the trailing Nothing becomes userState.
        ''' </summary>
        Public Overloads Sub GetSecOthAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String)
            Me.GetSecOthAsync(UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, Nothing)
        End Sub
        
        Public Overloads Sub GetSecOthAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal userState As Object)
            If (Me.GetSecOthOperationCompleted Is Nothing) Then
                Me.GetSecOthOperationCompleted = AddressOf Me.OnGetSecOthOperationCompleted
            End If
            ' A fresh array is built on each call, so the arguments are captured at this moment,
            ' and later changes to the caller's variables do not affect the request already
            ' started.
            Me.InvokeAsync("GetSecOth", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr}, Me.GetSecOthOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecOthOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSecOthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecOthCompleted(Me, New GetSecOthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same ten arguments as GetSecOth, with FT added last, and posts them under its
        ''' own SOAPAction. Both return a DataSet and differ on the wire only in the action and the
        ''' wrapper element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSecOthFTECP", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecOthFTECP(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String) As System.Data.DataSet
            ' FT sits at index 10, the last slot, matching its place at the end of the declared
            ' parameter list.
            Dim results() As Object = Me.Invoke("GetSecOthFTECP", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecOthFTECPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String)
            Me.GetSecOthFTECPAsync(UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT, Nothing)
        End Sub
        
        Public Overloads Sub GetSecOthFTECPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String, ByVal userState As Object)
            If (Me.GetSecOthFTECPOperationCompleted Is Nothing) Then
                Me.GetSecOthFTECPOperationCompleted = AddressOf Me.OnGetSecOthFTECPOperationCompleted
            End If
            ' Uses its own delegate field and its own completion event, so a GetSecOthFTECP reply
            ' never reaches GetSecOth or GetSecOthFT subscribers.
            Me.InvokeAsync("GetSecOthFTECP", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT}, Me.GetSecOthFTECPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecOthFTECPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSecOthFTECPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecOthFTECPCompleted(Me, New GetSecOthFTECPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameter list as GetSecOthFTECP; only the operation name and action differ.
        ''' Calling the wrong one of the two still compiles and still sends a well-formed request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSecOthFT", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecOthFT(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetSecOthFT", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecOthFTAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String)
            ' Passes Nothing as userState and lets the twelve-argument overload start the call.
            Me.GetSecOthFTAsync(UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT, Nothing)
        End Sub
        
        Public Overloads Sub GetSecOthFTAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String, ByVal userState As Object)
            If (Me.GetSecOthFTOperationCompleted Is Nothing) Then
                Me.GetSecOthFTOperationCompleted = AddressOf Me.OnGetSecOthFTOperationCompleted
            End If
            Me.InvokeAsync("GetSecOthFT", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT}, Me.GetSecOthFTOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecOthFTOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSecOthFTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecOthFTCompleted(Me, New GetSecOthFTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four string parameters, the credential pair followed by Mamc and Sec, with the reply
        ''' decoded into a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSHist", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSHist(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sec As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetSHist", New Object() {UserName, Password, Mamc, Sec})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSHistAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sec As String)
            Me.GetSHistAsync(UserName, Password, Mamc, Sec, Nothing)
        End Sub
        
        Public Overloads Sub GetSHistAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sec As String, ByVal userState As Object)
            If (Me.GetSHistOperationCompleted Is Nothing) Then
                Me.GetSHistOperationCompleted = AddressOf Me.OnGetSHistOperationCompleted
            End If
            Me.InvokeAsync("GetSHist", New Object() {UserName, Password, Mamc, Sec}, Me.GetSHistOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSHistOperationCompleted(ByVal arg As Object)
            ' When GetSHistCompleted has no subscriber, the cast and the args allocation are
            ' skipped.
            If (Not (Me.GetSHistCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSHistCompleted(Me, New GetSHistCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a jagged string array rather than a DataSet. The XmlArrayItem attributes map
        ''' each outer item to an element named OneField and each string inside it to an element
        ''' named a, and IsNullable false maps the inner strings without nil markers. For example,
        ''' {{"x","y"}} corresponds to one OneField element holding two a elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSInfo", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSInfo(ByVal SybemexCode As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField"), System.Xml.Serialization.XmlArrayItemAttribute("a", IsNullable:=false, NestingLevel:=1)> String()()
            ' Each inner array comes from one OneField element, so the inner arrays can differ in
            ' length.
            Dim results() As Object = Me.Invoke("GetSInfo", New Object() {SybemexCode})
            Return CType(results(0),String()())
        End Function
        
        Public Overloads Sub GetSInfoAsync(ByVal SybemexCode As String)
            Me.GetSInfoAsync(SybemexCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Posts the same single code as the blocking GetSInfo. The jagged array reaches
        ''' subscribers through GetSInfoCompleted instead of being returned.
        ''' </summary>
        Public Overloads Sub GetSInfoAsync(ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.GetSInfoOperationCompleted Is Nothing) Then
                Me.GetSInfoOperationCompleted = AddressOf Me.OnGetSInfoOperationCompleted
            End If
            Me.InvokeAsync("GetSInfo", New Object() {SybemexCode}, Me.GetSInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSInfoCompleted(Me, New GetSInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a single code string, as GetSupp, GetSuppNew and GetPrefNote do, but posts it
        ''' under its own action; all four return a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSPref", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSPref(ByVal SYBEMEXCode As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetSPref", New Object() {SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSPrefAsync(ByVal SYBEMEXCode As String)
            Me.GetSPrefAsync(SYBEMEXCode, Nothing)
        End Sub
        
        Public Overloads Sub GetSPrefAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetSPrefOperationCompleted Is Nothing) Then
                Me.GetSPrefOperationCompleted = AddressOf Me.OnGetSPrefOperationCompleted
            End If
            Me.InvokeAsync("GetSPref", New Object() {SYBEMEXCode}, Me.GetSPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSPrefOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSPrefCompleted(Me, New GetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the reply as an XmlNode instead of a typed object, so the serializer maps no
        ''' fields and the caller must read element names from the node directly. A change in the
        ''' reply's layout therefore shows up only when the caller reads the node, not as a failed
        ''' cast here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSPrefAll", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSPrefAll(ByVal SybemexCode As String) As System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("GetSPrefAll", New Object() {SybemexCode})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetSPrefAllAsync(ByVal SybemexCode As String)
            Me.GetSPrefAllAsync(SybemexCode, Nothing)
        End Sub
        
        Public Overloads Sub GetSPrefAllAsync(ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.GetSPrefAllOperationCompleted Is Nothing) Then
                Me.GetSPrefAllOperationCompleted = AddressOf Me.OnGetSPrefAllOperationCompleted
            End If
            Me.InvokeAsync("GetSPrefAll", New Object() {SybemexCode}, Me.GetSPrefAllOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSPrefAllOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSPrefAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSPrefAllCompleted(Me, New GetSPrefAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' engs here is a String, whereas Engs in GetSecOth is a Double, so this value is sent
        ''' exactly as the caller formats it: "2.0" and "2" go out as different text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetStEndYear", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStEndYear(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal sty As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetStEndYear", New Object() {mfg, model, smod, engs, sty})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetStEndYearAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal sty As String)
            Me.GetStEndYearAsync(mfg, model, smod, engs, sty, Nothing)
        End Sub
        
        Public Overloads Sub GetStEndYearAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal sty As String, ByVal userState As Object)
            If (Me.GetStEndYearOperationCompleted Is Nothing) Then
                Me.GetStEndYearOperationCompleted = AddressOf Me.OnGetStEndYearOperationCompleted
            End If
            ' Returns at once, like the other Async methods; a service fault for this call arrives
            ' later in the GetStEndYearCompleted args instead of being thrown here.
            Me.InvokeAsync("GetStEndYear", New Object() {mfg, model, smod, engs, sty}, Me.GetStEndYearOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStEndYearOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStEndYearCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStEndYearCompleted(Me, New GetStEndYearCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Lookup by PCode, returning a DataSet. The blocking form holds the calling thread for the
        ''' whole HTTP round trip, up to the inherited Timeout.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSubGrp", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSubGrp(ByVal PCode As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetSubGrp", New Object() {PCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSubGrpAsync(ByVal PCode As String)
            Me.GetSubGrpAsync(PCode, Nothing)
        End Sub
        
        Public Overloads Sub GetSubGrpAsync(ByVal PCode As String, ByVal userState As Object)
            If (Me.GetSubGrpOperationCompleted Is Nothing) Then
                Me.GetSubGrpOperationCompleted = AddressOf Me.OnGetSubGrpOperationCompleted
            End If
            Me.InvokeAsync("GetSubGrp", New Object() {PCode}, Me.GetSubGrpOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSubGrpOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSubGrpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSubGrpCompleted(Me, New GetSubGrpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Keyed by mamc, a name also used as a parameter of GetSecOth and GetSHist, but this
        ''' operation takes no UserName and Password.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetAllSuppWEB", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllSuppWEB(ByVal mamc As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetAllSuppWEB", New Object() {mamc})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetAllSuppWEBAsync(ByVal mamc As String)
            Me.GetAllSuppWEBAsync(mamc, Nothing)
        End Sub
        
        Public Overloads Sub GetAllSuppWEBAsync(ByVal mamc As String, ByVal userState As Object)
            If (Me.GetAllSuppWEBOperationCompleted Is Nothing) Then
                Me.GetAllSuppWEBOperationCompleted = AddressOf Me.OnGetAllSuppWEBOperationCompleted
            End If
            Me.InvokeAsync("GetAllSuppWEB", New Object() {mamc}, Me.GetAllSuppWEBOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllSuppWEBOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllSuppWEBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllSuppWEBCompleted(Me, New GetAllSuppWEBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSupp", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSupp(ByVal SYBEMEXCode As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetSupp", New Object() {SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSuppAsync(ByVal SYBEMEXCode As String)
            Me.GetSuppAsync(SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Builds the same one-element argument array as the blocking GetSupp and passes userState
        ''' through unchanged to GetSuppCompleted.
        ''' </summary>
        Public Overloads Sub GetSuppAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetSuppOperationCompleted Is Nothing) Then
                Me.GetSuppOperationCompleted = AddressOf Me.OnGetSuppOperationCompleted
            End If
            Me.InvokeAsync("GetSupp", New Object() {SYBEMEXCode}, Me.GetSuppOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSuppOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSuppCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSuppCompleted(Me, New GetSuppCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no parameters, so the request body is an empty wrapper element in the request
        ''' namespace; the reply is decoded into a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSuppDetails", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSuppDetails() As System.Data.DataSet
            ' New Object(-1) {} creates an array with upper bound -1, which means zero elements,
            ' so Invoke has no parameters to serialize.
            Dim results() As Object = Me.Invoke("GetSuppDetails", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' With neither arguments nor userState, overlapping GetSuppDetails calls raise completion
        ''' events that cannot be told apart.
        ''' </summary>
        Public Overloads Sub GetSuppDetailsAsync()
            Me.GetSuppDetailsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetSuppDetailsAsync(ByVal userState As Object)
            If (Me.GetSuppDetailsOperationCompleted Is Nothing) Then
                Me.GetSuppDetailsOperationCompleted = AddressOf Me.OnGetSuppDetailsOperationCompleted
            End If
            ' Uses the same empty argument array as the blocking form, so the async request is
            ' identical on the wire.
            Me.InvokeAsync("GetSuppDetails", New Object(-1) {}, Me.GetSuppDetailsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSuppDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSuppDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSuppDetailsCompleted(Me, New GetSuppDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSuppNew", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSuppNew(ByVal SYBEMEXCode As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetSuppNew", New Object() {SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSuppNewAsync(ByVal SYBEMEXCode As String)
            Me.GetSuppNewAsync(SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' GetSuppNew has its own delegate field and event, so its replies are kept separate from
        ''' GetSupp replies even though both send the same single code.
        ''' </summary>
        Public Overloads Sub GetSuppNewAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetSuppNewOperationCompleted Is Nothing) Then
                Me.GetSuppNewOperationCompleted = AddressOf Me.OnGetSuppNewOperationCompleted
            End If
            Me.InvokeAsync("GetSuppNew", New Object() {SYBEMEXCode}, Me.GetSuppNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSuppNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSuppNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSuppNewCompleted(Me, New GetSuppNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends two strings, SubGrp then CustCode, as separate child elements in that order; the
        ''' reply is a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSuppPref", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSuppPref(ByVal SubGrp As String, ByVal CustCode As String) As System.Data.DataSet
            ' results has a single slot here, the return value, because neither parameter is
            ' ByRef.
            Dim results() As Object = Me.Invoke("GetSuppPref", New Object() {SubGrp, CustCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState to the three-argument overload, so a handler of the
        ''' completion event cannot match the result to this particular call.
        ''' </summary>
        Public Overloads Sub GetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String)
            Me.GetSuppPrefAsync(SubGrp, CustCode, Nothing)
        End Sub
        
    End Class
    
End Namespace
