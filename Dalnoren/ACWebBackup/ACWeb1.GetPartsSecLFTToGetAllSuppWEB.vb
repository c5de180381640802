' Client-side proxy members that call operations of a remote SOAP web service by inheriting
' SoapHttpClientProtocol, each operation offered as a blocking call, as an event-based
' asynchronous pair, or both. A blocking method packs its arguments into an object array in the
' remote operation's parameter order, calls the inherited Invoke with the operation name, and
' casts the first reply element to the declared return type: a DataSet, a jagged string array or
' an XmlNode. An asynchronous pair first forwards a Nothing user state, then lazily stores a
' completion delegate in a per-operation field and hands it to InvokeAsync. When the call ends,
' the matching private handler wraps the base class's InvokeCompletedEventArgs in an
' operation-specific argument object and raises the completed event only when a handler is
' attached.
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
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state, so handlers of
        ''' GetPartsSecLCompleted see UserState as Nothing and cannot tell overlapping calls apart
        ''' by it.
        ''' </summary>
        Public Overloads Sub GetPartsSecLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String)
            Me.GetPartsSecLAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsSecLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal userState As Object)
            ' The delegate is built on the first asynchronous call only and reused afterwards.
            ' Every GetPartsSecL call started from this proxy instance therefore reports through
            ' the same OnGetPartsSecLOperationCompleted handler.
            If (Me.GetPartsSecLOperationCompleted Is Nothing) Then
                Me.GetPartsSecLOperationCompleted = AddressOf Me.OnGetPartsSecLOperationCompleted
            End If
            ' The array order must match the remote operation's parameter order. EngS sits at
            ' index 4 and is boxed as a Double, so a value such as 1.6 is serialized as a number,
            ' not as text. The call returns at once, and the result arrives later through the
            ' completion delegate.
            Me.InvokeAsync("GetPartsSecL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec}, Me.GetPartsSecLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes, whether the call succeeded, failed or was cancelled. It
        ''' turns the base class's generic completion data into the operation-specific event
        ''' argument type.
        ''' </summary>
        Private Sub OnGetPartsSecLOperationCompleted(ByVal arg As Object)
            ' GetPartsSecLCompletedEvent is the delegate field Visual Basic generates behind the
            ' GetPartsSecLCompleted event. Checking it first skips the cast and the allocation
            ' when no handler is attached, and the reply is then simply dropped.
            If (Not (Me.GetPartsSecLCompletedEvent) Is Nothing) Then
                ' The base class always passes an InvokeCompletedEventArgs here, so this cast
                ' relies on that contract and not on a type check.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is handed on together with Error, Cancelled and
                ' UserState, and GetPartsSecLCompletedEventArgs picks the return value out of it.
                ' A failed call therefore still raises the event, carrying the exception in Error.
                RaiseEvent GetPartsSecLCompleted(Me, New GetPartsSecLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal with wrapped parameters: the request body is one element named after
        ''' the operation in the given request namespace, and each parameter becomes a child element
        ''' named after the Visual Basic parameter. Renaming a parameter here therefore changes the
        ''' XML the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsSecLFT", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFT(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String) As System.Data.DataSet
            ' Blocks the calling thread until the reply is parsed. FT is a tenth argument appended
            ' after Sec, which is the only difference from the nine values GetPartsSecLAsync
            ' sends. A SOAP fault or transport failure surfaces as an exception thrown from
            ' Invoke, not as an empty result.
            Dim results() As Object = Me.Invoke("GetPartsSecLFT", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT})
            ' Element 0 of the results array holds the operation's return value. The explicit
            ' CType throws InvalidCastException if the reply was deserialized to anything other
            ' than a DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards to the overload below with a Nothing user state, keeping the ten catalogue
        ''' arguments in the same order.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String)
            Me.GetPartsSecLFTAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same shape as GetPartsSecLAsync, with FT appended as the last argument before userState.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal userState As Object)
            ' The delegate is created on first use and cached in GetPartsSecLFTOperationCompleted
            ' for later calls from this proxy instance.
            If (Me.GetPartsSecLFTOperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTOperationCompleted = AddressOf Me.OnGetPartsSecLFTOperationCompleted
            End If
            ' The operation name passed here must match the GetPartsSecLFT method name exactly,
            ' because the base class looks up the SOAP metadata by that string. Renaming the
            ' method without changing this literal breaks the call.
            Me.InvokeAsync("GetPartsSecLFT", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT}, Me.GetPartsSecLFTOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPartsSecLFT, following the same pattern as
        ''' OnGetPartsSecLOperationCompleted.
        ''' </summary>
        Private Sub OnGetPartsSecLFTOperationCompleted(ByVal arg As Object)
            ' The completion is discarded when nothing subscribes to GetPartsSecLFTCompleted.
            If (Not (Me.GetPartsSecLFTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through unchanged, so handlers must check them
                ' before reading a result from the event arguments.
                RaiseEvent GetPartsSecLFTCompleted(Me, New GetPartsSecLFTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation takes no parameters, so the wrapped request element is sent empty.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPGrp", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPGrp() As System.Data.DataSet
            ' New Object(-1) {} has an upper bound of -1, which gives a zero-length array. That
            ' matches an operation with no parameters, and passing Nothing instead is not the same
            ' thing.
            Dim results() As Object = Me.Invoke("GetPGrp", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetPGrpAsync()
            Me.GetPGrpAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate setup as the other asynchronous methods.
        ''' </summary>
        Public Overloads Sub GetPGrpAsync(ByVal userState As Object)
            If (Me.GetPGrpOperationCompleted Is Nothing) Then
                Me.GetPGrpOperationCompleted = AddressOf Me.OnGetPGrpOperationCompleted
            End If
            ' Reuses the same zero-length argument array form as the blocking GetPGrp.
            Me.InvokeAsync("GetPGrp", New Object(-1) {}, Me.GetPGrpOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base class's completion data into GetPGrpCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetPGrpOperationCompleted(ByVal arg As Object)
            ' No allocation or cast happens when GetPGrpCompleted has no handler.
            If (Not (Me.GetPGrpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPGrpCompleted(Me, New GetPGrpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The single argument GrpC is serialized as a child element of the same name inside the
        ''' wrapped GetPLine request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPLine", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPLine(ByVal GrpC As String) As System.Data.DataSet
            ' One-element argument array: index 0 carries GrpC.
            Dim results() As Object = Me.Invoke("GetPLine", New Object() {GrpC})
            ' A non-DataSet reply raises InvalidCastException here.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetPLineAsync(ByVal GrpC As String)
            Me.GetPLineAsync(GrpC, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous pattern with GrpC as the only argument.
        ''' </summary>
        Public Overloads Sub GetPLineAsync(ByVal GrpC As String, ByVal userState As Object)
            If (Me.GetPLineOperationCompleted Is Nothing) Then
                Me.GetPLineOperationCompleted = AddressOf Me.OnGetPLineOperationCompleted
            End If
            ' The returned DataSet reaches subscribers later through GetPLineCompletedEventArgs,
            ' not as a return value from this call.
            Me.InvokeAsync("GetPLine", New Object() {GrpC}, Me.GetPLineOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPLine.
        ''' </summary>
        Private Sub OnGetPLineOperationCompleted(ByVal arg As Object)
            ' Skips the work when no handler is attached to GetPLineCompleted.
            If (Not (Me.GetPLineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPLineCompleted(Me, New GetPLineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPrefNote", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPrefNote(ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' SYBEMEXCode is the only parameter and is sent unchanged.
            Dim results() As Object = Me.Invoke("GetPrefNote", New Object() {SYBEMEXCode})
            ' The reply is cast the same way as in the other DataSet operations, so a different
            ' reply type fails here.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetPrefNoteAsync(ByVal SYBEMEXCode As String)
            Me.GetPrefNoteAsync(SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The lazy delegate setup ensures that one handler instance serves every GetPrefNote call
        ''' from this proxy.
        ''' </summary>
        Public Overloads Sub GetPrefNoteAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetPrefNoteOperationCompleted Is Nothing) Then
                Me.GetPrefNoteOperationCompleted = AddressOf Me.OnGetPrefNoteOperationCompleted
            End If
            ' The element name SYBEMEXCode differs in case from the SybemexCode parameter used by
            ' GetSInfo and GetSPrefAll. Since the wrapped style takes element names from the
            ' parameter names, the two spellings are sent as written.
            Me.InvokeAsync("GetPrefNote", New Object() {SYBEMEXCode}, Me.GetPrefNoteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPrefNote.
        ''' </summary>
        Private Sub OnGetPrefNoteOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when nothing subscribes to GetPrefNoteCompleted.
            If (Not (Me.GetPrefNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded as received.
                RaiseEvent GetPrefNoteCompleted(Me, New GetPrefNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UserName and Password travel as ordinary body parameters of this operation, not through
        ''' any credential property of the proxy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetSecInfo", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecInfo(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String) As System.Data.DataSet
            ' Sdte and Edte are passed as strings without any parsing or formatting here, so their
            ' format is whatever the caller supplies. Order: UserName, Password, Sdte, Edte.
            Dim results() As Object = Me.Invoke("GetSecInfo", New Object() {UserName, Password, Sdte, Edte})
            ' A non-DataSet reply raises InvalidCastException here.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetSecInfoAsync(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String)
            Me.GetSecInfoAsync(UserName, Password, Sdte, Edte, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous pattern with four string arguments.
        ''' </summary>
        Public Overloads Sub GetSecInfoAsync(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String, ByVal userState As Object)
            If (Me.GetSecInfoOperationCompleted Is Nothing) Then
                Me.GetSecInfoOperationCompleted = AddressOf Me.OnGetSecInfoOperationCompleted
            End If
            ' Argument order must mirror the blocking GetSecInfo, because the service binds them
            ' by position through the method metadata.
            Me.InvokeAsync("GetSecInfo", New Object() {UserName, Password, Sdte, Edte}, Me.GetSecInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSecInfo.
        ''' </summary>
        Private Sub OnGetSecInfoOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached to GetSecInfoCompleted.
            If (Not (Me.GetSecInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failures arrive as Error on the event arguments and are not thrown.
                RaiseEvent GetSecInfoCompleted(Me, New GetSecInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Ten parameters. Engs is typed Double here, while the similar engs parameter of
        ''' GetStEndYear is a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetSecOth", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecOth(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String) As System.Data.DataSet
            ' Engs sits at index 7, between Smod and StYr. Swapping two adjacent string arguments
            ' would not be caught at compile time, because most of the neighbours are also
            ' strings.
            Dim results() As Object = Me.Invoke("GetSecOth", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr})
            ' The first reply element is cast to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetSecOthAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String)
            Me.GetSecOthAsync(UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate setup as the other asynchronous methods.
        ''' </summary>
        Public Overloads Sub GetSecOthAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal userState As Object)
            If (Me.GetSecOthOperationCompleted Is Nothing) Then
                Me.GetSecOthOperationCompleted = AddressOf Me.OnGetSecOthOperationCompleted
            End If
            ' The same ten values are sent in the same order as the blocking GetSecOth.
            Me.InvokeAsync("GetSecOth", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr}, Me.GetSecOthOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSecOth.
        ''' </summary>
        Private Sub OnGetSecOthOperationCompleted(ByVal arg As Object)
            ' No event is raised when GetSecOthCompleted has no handler.
            If (Not (Me.GetSecOthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the base class's completion data unchanged.
                RaiseEvent GetSecOthCompleted(Me, New GetSecOthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetSecOthFTECP has exactly the same eleven parameters as GetSecOthFT. Only the operation
        ''' name and SOAP action tell the service which of the two is meant.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetSecOthFTECP", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecOthFTECP(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String) As System.Data.DataSet
            ' FT is appended at index 10, after EdYr.
            Dim results() As Object = Me.Invoke("GetSecOthFTECP", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT})
            ' The first reply element is cast to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetSecOthFTECPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String)
            Me.GetSecOthFTECPAsync(UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous pattern with eleven arguments.
        ''' </summary>
        Public Overloads Sub GetSecOthFTECPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String, ByVal userState As Object)
            If (Me.GetSecOthFTECPOperationCompleted Is Nothing) Then
                Me.GetSecOthFTECPOperationCompleted = AddressOf Me.OnGetSecOthFTECPOperationCompleted
            End If
            ' The operation name literal must match the GetSecOthFTECP method so the base class
            ' can find its SOAP metadata.
            Me.InvokeAsync("GetSecOthFTECP", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT}, Me.GetSecOthFTECPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSecOthFTECP.
        ''' </summary>
        Private Sub OnGetSecOthFTECPOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached to GetSecOthFTECPCompleted.
            If (Not (Me.GetSecOthFTECPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled must be checked by handlers before they use the result.
                RaiseEvent GetSecOthFTECPCompleted(Me, New GetSecOthFTECPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameter list as GetSecOthFTECP, bound to a different SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetSecOthFT", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecOthFT(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String) As System.Data.DataSet
            ' The arguments are packed in the same order as in GetSecOthFTECP, with FT last.
            Dim results() As Object = Me.Invoke("GetSecOthFT", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT})
            ' The first reply element is cast to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetSecOthFTAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String)
            Me.GetSecOthFTAsync(UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate setup as the other asynchronous methods.
        ''' </summary>
        Public Overloads Sub GetSecOthFTAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String, ByVal userState As Object)
            If (Me.GetSecOthFTOperationCompleted Is Nothing) Then
                Me.GetSecOthFTOperationCompleted = AddressOf Me.OnGetSecOthFTOperationCompleted
            End If
            ' GetSecOthFT and GetSecOthFTECP keep separate delegate fields and events, so a
            ' completion of one never reaches handlers of the other.
            Me.InvokeAsync("GetSecOthFT", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT}, Me.GetSecOthFTOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSecOthFT.
        ''' </summary>
        Private Sub OnGetSecOthFTOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when nothing subscribes to GetSecOthFTCompleted.
            If (Not (Me.GetSecOthFTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards results, error, cancellation flag and user state as received.
                RaiseEvent GetSecOthFTCompleted(Me, New GetSecOthFTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four string parameters: the two credential values followed by Mamc and Sec.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetSHist", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSHist(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sec As String) As System.Data.DataSet
            ' Argument order is UserName, Password, Mamc, Sec.
            Dim results() As Object = Me.Invoke("GetSHist", New Object() {UserName, Password, Mamc, Sec})
            ' The first reply element is cast to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetSHistAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sec As String)
            Me.GetSHistAsync(UserName, Password, Mamc, Sec, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous pattern with four string arguments.
        ''' </summary>
        Public Overloads Sub GetSHistAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sec As String, ByVal userState As Object)
            If (Me.GetSHistOperationCompleted Is Nothing) Then
                Me.GetSHistOperationCompleted = AddressOf Me.OnGetSHistOperationCompleted
            End If
            ' The argument order must stay identical to the blocking GetSHist.
            Me.InvokeAsync("GetSHist", New Object() {UserName, Password, Mamc, Sec}, Me.GetSHistOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSHist.
        ''' </summary>
        Private Sub OnGetSHistOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached to GetSHistCompleted.
            If (Not (Me.GetSHistCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data in GetSHistCompletedEventArgs.
                RaiseEvent GetSHistCompleted(Me, New GetSHistCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return-value attributes shape the reply XML. Outer items are OneField elements, and
        ''' at nesting level 1 each inner item is an element named a, which may not be xsi:nil.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetSInfo", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSInfo(ByVal SybemexCode As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField"),System.Xml.Serialization.XmlArrayItemAttribute("a", IsNullable:=false, NestingLevel:=1)> String()()
            ' The single argument SybemexCode is sent at index 0.
            Dim results() As Object = Me.Invoke("GetSInfo", New Object() {SybemexCode})
            ' The reply is a jagged array, not a DataSet. For example, a reply with two OneField
            ' elements holding three a elements each yields an outer array of length 2 whose inner
            ' arrays each have length 3.
            Return CType(results(0),String()())
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetSInfoAsync(ByVal SybemexCode As String)
            Me.GetSInfoAsync(SybemexCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate setup as the other asynchronous methods.
        ''' </summary>
        Public Overloads Sub GetSInfoAsync(ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.GetSInfoOperationCompleted Is Nothing) Then
                Me.GetSInfoOperationCompleted = AddressOf Me.OnGetSInfoOperationCompleted
            End If
            ' The jagged-array result reaches subscribers through GetSInfoCompletedEventArgs.
            Me.InvokeAsync("GetSInfo", New Object() {SybemexCode}, Me.GetSInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSInfo.
        ''' </summary>
        Private Sub OnGetSInfoOperationCompleted(ByVal arg As Object)
            ' Skipped when nothing subscribes to GetSInfoCompleted.
            If (Not (Me.GetSInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the base class's completion data unchanged.
                RaiseEvent GetSInfoCompleted(Me, New GetSInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetSPref", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSPref(ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' SYBEMEXCode is sent as the only parameter. Unlike GetSPrefAll, the reply is read into a
            ' DataSet.
            Dim results() As Object = Me.Invoke("GetSPref", New Object() {SYBEMEXCode})
            ' A non-DataSet reply raises InvalidCastException here.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetSPrefAsync(ByVal SYBEMEXCode As String)
            Me.GetSPrefAsync(SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous pattern with one argument.
        ''' </summary>
        Public Overloads Sub GetSPrefAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetSPrefOperationCompleted Is Nothing) Then
                Me.GetSPrefOperationCompleted = AddressOf Me.OnGetSPrefOperationCompleted
            End If
            ' The argument element is named SYBEMEXCode, as in the blocking GetSPref.
            Me.InvokeAsync("GetSPref", New Object() {SYBEMEXCode}, Me.GetSPrefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSPref.
        ''' </summary>
        Private Sub OnGetSPrefOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached to GetSPrefCompleted.
            If (Not (Me.GetSPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards results, error, cancellation flag and user state.
                RaiseEvent GetSPrefCompleted(Me, New GetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return type is XmlNode, so the reply body is handed over as raw XML and not mapped
        ''' to a DataSet or an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetSPrefAll", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSPrefAll(ByVal SybemexCode As String) As System.Xml.XmlNode
            ' SybemexCode is the only argument.
            Dim results() As Object = Me.Invoke("GetSPrefAll", New Object() {SybemexCode})
            ' Callers must walk the returned node themselves. A cast failure here means the reply
            ' could not be read as an XML node.
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetSPrefAllAsync(ByVal SybemexCode As String)
            Me.GetSPrefAllAsync(SybemexCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate setup as the other asynchronous methods.
        ''' </summary>
        Public Overloads Sub GetSPrefAllAsync(ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.GetSPrefAllOperationCompleted Is Nothing) Then
                Me.GetSPrefAllOperationCompleted = AddressOf Me.OnGetSPrefAllOperationCompleted
            End If
            ' The XML node result is delivered through GetSPrefAllCompletedEventArgs.
            Me.InvokeAsync("GetSPrefAll", New Object() {SybemexCode}, Me.GetSPrefAllOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSPrefAll.
        ''' </summary>
        Private Sub OnGetSPrefAllOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when no handler is attached to GetSPrefAllCompleted.
            If (Not (Me.GetSPrefAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the completion data unchanged.
                RaiseEvent GetSPrefAllCompleted(Me, New GetSPrefAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' All five parameters are strings, including engs, which the GetSec* operations send as a
        ''' Double. Any numeric formatting of engs is therefore left to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetStEndYear", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStEndYear(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal sty As String) As System.Data.DataSet
            ' Order: mfg, model, smod, engs, sty. The lowercase names become the wrapped element
            ' names.
            Dim results() As Object = Me.Invoke("GetStEndYear", New Object() {mfg, model, smod, engs, sty})
            ' The first reply element is cast to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetStEndYearAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal sty As String)
            Me.GetStEndYearAsync(mfg, model, smod, engs, sty, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous pattern with five string arguments.
        ''' </summary>
        Public Overloads Sub GetStEndYearAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal sty As String, ByVal userState As Object)
            If (Me.GetStEndYearOperationCompleted Is Nothing) Then
                Me.GetStEndYearOperationCompleted = AddressOf Me.OnGetStEndYearOperationCompleted
            End If
            ' The argument order must stay aligned with the blocking GetStEndYear.
            Me.InvokeAsync("GetStEndYear", New Object() {mfg, model, smod, engs, sty}, Me.GetStEndYearOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetStEndYear.
        ''' </summary>
        Private Sub OnGetStEndYearOperationCompleted(ByVal arg As Object)
            ' Skipped when nothing subscribes to GetStEndYearCompleted.
            If (Not (Me.GetStEndYearCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data in GetStEndYearCompletedEventArgs.
                RaiseEvent GetStEndYearCompleted(Me, New GetStEndYearCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' One parameter, PCode, sent as a child element of the wrapped request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetSubGrp", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSubGrp(ByVal PCode As String) As System.Data.DataSet
            ' PCode is placed at index 0.
            Dim results() As Object = Me.Invoke("GetSubGrp", New Object() {PCode})
            ' The first reply element is cast to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetSubGrpAsync(ByVal PCode As String)
            Me.GetSubGrpAsync(PCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate setup as the other asynchronous methods.
        ''' </summary>
        Public Overloads Sub GetSubGrpAsync(ByVal PCode As String, ByVal userState As Object)
            If (Me.GetSubGrpOperationCompleted Is Nothing) Then
                Me.GetSubGrpOperationCompleted = AddressOf Me.OnGetSubGrpOperationCompleted
            End If
            ' The result is delivered later through GetSubGrpCompletedEventArgs.
            Me.InvokeAsync("GetSubGrp", New Object() {PCode}, Me.GetSubGrpOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSubGrp.
        ''' </summary>
        Private Sub OnGetSubGrpOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached to GetSubGrpCompleted.
            If (Not (Me.GetSubGrpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards results, error, cancellation flag and user state as received.
                RaiseEvent GetSubGrpCompleted(Me, New GetSubGrpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single lowercase parameter mamc, whereas the GetSec* and GetSHist operations spell it
        ''' Mamc. The element name is taken from each parameter as written.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetAllSuppWEB", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllSuppWEB(ByVal mamc As String) As System.Data.DataSet
            ' mamc is sent at index 0.
            Dim results() As Object = Me.Invoke("GetAllSuppWEB", New Object() {mamc})
            ' A non-DataSet reply raises InvalidCastException here.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetAllSuppWEBAsync(ByVal mamc As String)
            Me.GetAllSuppWEBAsync(mamc, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous entry point as the other operations: the first call caches the
        ''' completion delegate in GetAllSuppWEBOperationCompleted.
        ''' </summary>
        Public Overloads Sub GetAllSuppWEBAsync(ByVal mamc As String, ByVal userState As Object)
            ' Later calls reuse the cached delegate instead of building a new one.
            If (Me.GetAllSuppWEBOperationCompleted Is Nothing) Then
                Me.GetAllSuppWEBOperationCompleted = AddressOf Me.OnGetAllSuppWEBOperationCompleted
            End If
            ' The operation name literal must match the GetAllSuppWEB method name for the base
            ' class to find its SOAP metadata.
            Me.InvokeAsync("GetAllSuppWEB", New Object() {mamc}, Me.GetAllSuppWEBOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
