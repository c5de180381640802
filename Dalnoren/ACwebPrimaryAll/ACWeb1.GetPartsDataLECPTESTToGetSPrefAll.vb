' Calls a remote SOAP web service through the SoapHttpClientProtocol base class, with one group of
' methods per service operation. Each operation comes as a blocking function that packs its
' arguments into an object array, hands it to Invoke and casts the first returned value to a
' DataSet, a jagged string array or an XmlNode. Each also has two Async overloads: the shorter
' passes Nothing as userState to the longer, which builds its completion delegate once, keeps it
' in a per-operation field and starts InvokeAsync. When the reply arrives, the matching
' On...OperationCompleted handler copies the results, error, cancellation flag and userState into
' an event-args object and raises that operation's Completed event. The operation name string
' given to Invoke and InvokeAsync must equal the name of the function that carries the
' SoapDocumentMethodAttribute, because the base class reads the SOAP action, namespaces and
' parameter layout from that function.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACwebPrimaryAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The first argument becomes the SOAPAction header. With Literal use and Wrapped style,
        ''' the request is one element named after the operation in RequestNamespace, holding one
        ''' child element per parameter named exactly like the parameter. Renaming SubPg or any
        ''' other parameter therefore changes the XML the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLECPTEST", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetPartsDataLECPTEST(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' The array must follow this function's parameter order, because the base class
            ' serializes the entries by position against the declared parameters. EngS goes out as
            ' a double while both years travel as strings, so no date or range check happens here.
            ' Invoke blocks until the reply arrives and throws a SoapException when the service
            ' answers with a fault.
            Dim results() As Object = Me.Invoke("GetPartsDataLECPTEST", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' With a wrapped response, the operation's single return value sits at index 0. CType
            ' yields Nothing if the reply carries no result element.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState, so the completion event for this call reports a
        ''' Nothing UserState and cannot be told apart from other calls started the same way.
        ''' </summary>
        Public Overloads Sub GetPartsDataLECPTESTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLECPTESTAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLECPTESTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call and kept in this field, so
            ' later calls reuse one delegate instead of allocating a new one each time.
            If (Me.GetPartsDataLECPTESTOperationCompleted Is Nothing) Then
                Me.GetPartsDataLECPTESTOperationCompleted = AddressOf Me.OnGetPartsDataLECPTESTOperationCompleted
            End If
            ' InvokeAsync returns at once and the callback runs later with an
            ' InvokeCompletedEventArgs. userState is the key that the base class's CancelAsync
            ' uses to find and cancel this pending call.
            Me.InvokeAsync("GetPartsDataLECPTEST", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLECPTESTOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLECPTESTOperationCompleted(ByVal arg As Object)
            ' GetPartsDataLECPTESTCompletedEvent is the delegate field Visual Basic keeps behind
            ' the GetPartsDataLECPTESTCompleted event. When no handler is attached, the outcome,
            ' including any error or cancellation, is dropped without building event args.
            If (Not (Me.GetPartsDataLECPTESTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is the same kind of object array that Invoke returns in the blocking
                ' path. Error, Cancelled and UserState are passed through unchanged so the
                ' subscriber can tell failure, cancellation and which call finished.
                RaiseEvent GetPartsDataLECPTESTCompleted(Me, New GetPartsDataLECPTESTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same nine-element request as GetPartsDataLECPTEST, except that the last child element is
        ''' named Sec instead of Ft. The SOAPAction and wrapper element name are GetPartsSec.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsSec", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetPartsSec(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String) As System.Data.DataSet
            ' SybemexCode is sent with exactly this casing as its element name, and XML element
            ' names are case-sensitive.
            Dim results() As Object = Me.Invoke("GetPartsSec", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsSecAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String)
            ' Shorter overload: the call runs with a Nothing userState.
            Me.GetPartsSecAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsSecAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal userState As Object)
            ' The GetPartsSec delegate field is filled on first use and then shared by every later
            ' GetPartsSecAsync call.
            If (Me.GetPartsSecOperationCompleted Is Nothing) Then
                Me.GetPartsSecOperationCompleted = AddressOf Me.OnGetPartsSecOperationCompleted
            End If
            Me.InvokeAsync("GetPartsSec", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec}, Me.GetPartsSecOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecOperationCompleted(ByVal arg As Object)
            ' Skips raising GetPartsSecCompleted when nothing is subscribed, so a failed
            ' GetPartsSecAsync call with no listener goes unnoticed.
            If (Not (Me.GetPartsSecCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecCompleted(Me, New GetPartsSecCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter list is identical to GetPartsSec; only the operation name, SOAPAction and
        ''' wrapper element differ, so any difference between the two replies comes from the
        ''' service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsSecL", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetPartsSecL(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String) As System.Data.DataSet
            ' GetPartsSec has the same signature, so a wrong name in this string would still run
            ' without error but call the other operation.
            Dim results() As Object = Me.Invoke("GetPartsSecL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsSecLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String)
            Me.GetPartsSecLAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsSecLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal userState As Object)
            ' The delegate is kept apart from the GetPartsSec one, so completions of the two
            ' operations never reach each other's handler.
            If (Me.GetPartsSecLOperationCompleted Is Nothing) Then
                Me.GetPartsSecLOperationCompleted = AddressOf Me.OnGetPartsSecLOperationCompleted
            End If
            Me.InvokeAsync("GetPartsSecL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec}, Me.GetPartsSecLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLOperationCompleted(ByVal arg As Object)
            ' Raises GetPartsSecLCompleted only when a handler is attached.
            If (Not (Me.GetPartsSecLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLCompleted(Me, New GetPartsSecLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends GetPartsSecL with a tenth parameter FT, written as the final child element after
        ''' Sec.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsSecLFT", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetPartsSecLFT(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String) As System.Data.DataSet
            ' Ten entries in declared order, with FT last to match its position in the signature.
            Dim results() As Object = Me.Invoke("GetPartsSecLFT", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsSecLFTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String)
            ' Adds a Nothing userState and forwards to the eleven-argument overload.
            Me.GetPartsSecLFTAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsSecLFTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal userState As Object)
            If (Me.GetPartsSecLFTOperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTOperationCompleted = AddressOf Me.OnGetPartsSecLFTOperationCompleted
            End If
            ' Carries the same ten-entry array as the blocking call, so both paths send identical
            ' request bodies.
            Me.InvokeAsync("GetPartsSecLFT", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT}, Me.GetPartsSecLFTOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLFTOperationCompleted(ByVal arg As Object)
            ' The GetPartsSecLFTCompletedEvent check keeps a call with no listener from allocating
            ' event args.
            If (Not (Me.GetPartsSecLFTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLFTCompleted(Me, New GetPartsSecLFTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation takes no parameters, so the request wrapper element has no children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPGrp", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetPGrp() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length array (upper bound -1), matching the function's
            ' zero declared parameters.
            Dim results() As Object = Me.Invoke("GetPGrp", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPGrpAsync()
            ' With no operation parameters, userState is the only value left to forward, and it is
            ' Nothing here.
            Me.GetPGrpAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetPGrpAsync(ByVal userState As Object)
            If (Me.GetPGrpOperationCompleted Is Nothing) Then
                Me.GetPGrpOperationCompleted = AddressOf Me.OnGetPGrpOperationCompleted
            End If
            ' Uses the same empty argument array as the blocking call.
            Me.InvokeAsync("GetPGrp", New Object(-1) {}, Me.GetPGrpOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPGrpOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPGrpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPGrpCompleted(Me, New GetPGrpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A single GrpC string becomes the only child element of the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPLine", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetPLine(ByVal GrpC As String) As System.Data.DataSet
            ' One-entry array holding GrpC.
            Dim results() As Object = Me.Invoke("GetPLine", New Object() {GrpC})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPLineAsync(ByVal GrpC As String)
            Me.GetPLineAsync(GrpC, Nothing)
        End Sub
        
        Public Overloads Sub GetPLineAsync(ByVal GrpC As String, ByVal userState As Object)
            If (Me.GetPLineOperationCompleted Is Nothing) Then
                ' The GetPLine delegate is created once and reused for every later GetPLineAsync
                ' call.
                Me.GetPLineOperationCompleted = AddressOf Me.OnGetPLineOperationCompleted
            End If
            Me.InvokeAsync("GetPLine", New Object() {GrpC}, Me.GetPLineOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPLineOperationCompleted(ByVal arg As Object)
            ' Raises GetPLineCompleted only when a handler is attached.
            If (Not (Me.GetPLineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPLineCompleted(Me, New GetPLineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter is spelled SYBEMEXCode, upper-case, unlike the SybemexCode of GetSInfo and
        ''' GetSPrefAll. Element names in these requests therefore differ in case between
        ''' operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPrefNote", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetPrefNote(ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' One-entry array carrying the code under its upper-case element name.
            Dim results() As Object = Me.Invoke("GetPrefNote", New Object() {SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPrefNoteAsync(ByVal SYBEMEXCode As String)
            Me.GetPrefNoteAsync(SYBEMEXCode, Nothing)
        End Sub
        
        Public Overloads Sub GetPrefNoteAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' The GetPrefNote delegate field is filled lazily on the first asynchronous call.
            If (Me.GetPrefNoteOperationCompleted Is Nothing) Then
                Me.GetPrefNoteOperationCompleted = AddressOf Me.OnGetPrefNoteOperationCompleted
            End If
            Me.InvokeAsync("GetPrefNote", New Object() {SYBEMEXCode}, Me.GetPrefNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPrefNoteOperationCompleted(ByVal arg As Object)
            ' Results of GetPrefNoteAsync are dropped when no handler is subscribed.
            If (Not (Me.GetPrefNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPrefNoteCompleted(Me, New GetPrefNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four string arguments. Sdte and Edte are passed as plain strings with no format check on
        ''' this side, so the caller must produce whatever format the service expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSecInfo", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetSecInfo(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String) As System.Data.DataSet
            ' UserName and Password go into the request body as the first two child elements,
            ' ahead of Sdte and Edte.
            Dim results() As Object = Me.Invoke("GetSecInfo", New Object() {UserName, Password, Sdte, Edte})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecInfoAsync(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String)
            ' Forwards with a Nothing userState, which leaves CancelAsync no distinct key for this
            ' call.
            Me.GetSecInfoAsync(UserName, Password, Sdte, Edte, Nothing)
        End Sub
        
        Public Overloads Sub GetSecInfoAsync(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String, ByVal userState As Object)
            If (Me.GetSecInfoOperationCompleted Is Nothing) Then
                Me.GetSecInfoOperationCompleted = AddressOf Me.OnGetSecInfoOperationCompleted
            End If
            ' Builds the same four-entry argument array that GetSecInfo sends.
            Me.InvokeAsync("GetSecInfo", New Object() {UserName, Password, Sdte, Edte}, Me.GetSecInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSecInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecInfoCompleted(Me, New GetSecInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Ten parameters. Engs is the only non-string and is written as an XML double with
        ''' invariant formatting, so 1.6 goes out as 1.6 whatever the client culture uses as its
        ''' decimal separator.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSecOth", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetSecOth(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String) As System.Data.DataSet
            ' The order must be credentials, Mamc, Sg, Mfg, Modl, Smod, Engs and then the two
            ' years, mirroring the signature.
            Dim results() As Object = Me.Invoke("GetSecOth", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecOthAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String)
            Me.GetSecOthAsync(UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, Nothing)
        End Sub
        
        Public Overloads Sub GetSecOthAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal userState As Object)
            ' The GetSecOth delegate is created on first use and kept for later calls.
            If (Me.GetSecOthOperationCompleted Is Nothing) Then
                Me.GetSecOthOperationCompleted = AddressOf Me.OnGetSecOthOperationCompleted
            End If
            Me.InvokeAsync("GetSecOth", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr}, Me.GetSecOthOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecOthOperationCompleted(ByVal arg As Object)
            ' Raises GetSecOthCompleted only when a handler is attached.
            If (Not (Me.GetSecOthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecOthCompleted(Me, New GetSecOthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same eleven parameters as GetSecOthFT; only the operation name, SOAPAction and
        ''' wrapper element name separate the two.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSecOthFTECP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetSecOthFTECP(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String) As System.Data.DataSet
            ' GetSecOthFT shares this signature, so this string alone decides which of the two
            ' operations runs.
            Dim results() As Object = Me.Invoke("GetSecOthFTECP", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecOthFTECPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String)
            Me.GetSecOthFTECPAsync(UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT, Nothing)
        End Sub
        
        Public Overloads Sub GetSecOthFTECPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String, ByVal userState As Object)
            ' This delegate field is distinct from the GetSecOthFT one, so completions of the two
            ' operations stay separate.
            If (Me.GetSecOthFTECPOperationCompleted Is Nothing) Then
                Me.GetSecOthFTECPOperationCompleted = AddressOf Me.OnGetSecOthFTECPOperationCompleted
            End If
            Me.InvokeAsync("GetSecOthFTECP", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT}, Me.GetSecOthFTECPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecOthFTECPOperationCompleted(ByVal arg As Object)
            ' Results are dropped when no GetSecOthFTECPCompleted handler is attached.
            If (Not (Me.GetSecOthFTECPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecOthFTECPCompleted(Me, New GetSecOthFTECPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetSecOth plus a trailing FT element after EdYr.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSecOthFT", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetSecOthFT(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String) As System.Data.DataSet
            ' FT is the eleventh and last entry, after EdYr.
            Dim results() As Object = Me.Invoke("GetSecOthFT", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecOthFTAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String)
            ' Passes Nothing as userState.
            Me.GetSecOthFTAsync(UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT, Nothing)
        End Sub
        
        Public Overloads Sub GetSecOthFTAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String, ByVal userState As Object)
            ' Created once, then shared by later GetSecOthFTAsync calls.
            If (Me.GetSecOthFTOperationCompleted Is Nothing) Then
                Me.GetSecOthFTOperationCompleted = AddressOf Me.OnGetSecOthFTOperationCompleted
            End If
            Me.InvokeAsync("GetSecOthFT", New Object() {UserName, Password, Mamc, Sg, Mfg, Modl, Smod, Engs, StYr, EdYr, FT}, Me.GetSecOthFTOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecOthFTOperationCompleted(ByVal arg As Object)
            ' The subscriber check keeps a call with no listener from allocating event args.
            If (Not (Me.GetSecOthFTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecOthFTCompleted(Me, New GetSecOthFTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings: the two credentials, then Mamc and Sec as the third and fourth child
        ''' elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSHist", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetSHist(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sec As String) As System.Data.DataSet
            ' Four entries in declared order.
            Dim results() As Object = Me.Invoke("GetSHist", New Object() {UserName, Password, Mamc, Sec})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSHistAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sec As String)
            Me.GetSHistAsync(UserName, Password, Mamc, Sec, Nothing)
        End Sub
        
        Public Overloads Sub GetSHistAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sec As String, ByVal userState As Object)
            ' The GetSHist delegate is filled on the first asynchronous call.
            If (Me.GetSHistOperationCompleted Is Nothing) Then
                Me.GetSHistOperationCompleted = AddressOf Me.OnGetSHistOperationCompleted
            End If
            Me.InvokeAsync("GetSHist", New Object() {UserName, Password, Mamc, Sec}, Me.GetSHistOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSHistOperationCompleted(ByVal arg As Object)
            ' Raises GetSHistCompleted only when someone listens.
            If (Not (Me.GetSHistCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSHistCompleted(Me, New GetSHistCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return attributes shape the reply. The outer array's items are OneField elements
        ''' and, at nesting level 1, each inner item is an a element that may not be nil. For
        ''' example, a reply with two OneField elements, the first holding a elements x and y and
        ''' the second holding z, becomes {{"x","y"},{"z"}}.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSInfo", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetSInfo(ByVal SybemexCode As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField"), System.Xml.Serialization.XmlArrayItemAttribute("a", IsNullable:=false, NestingLevel:=1)> String()()
            ' One-entry array holding SybemexCode, spelled with mixed case.
            Dim results() As Object = Me.Invoke("GetSInfo", New Object() {SybemexCode})
            ' Casts to the jagged String()() that the serializer builds from the OneField and a
            ' elements.
            Return CType(results(0),String()())
        End Function
        
        Public Overloads Sub GetSInfoAsync(ByVal SybemexCode As String)
            Me.GetSInfoAsync(SybemexCode, Nothing)
        End Sub
        
        Public Overloads Sub GetSInfoAsync(ByVal SybemexCode As String, ByVal userState As Object)
            ' The GetSInfo delegate is created once and reused.
            If (Me.GetSInfoOperationCompleted Is Nothing) Then
                Me.GetSInfoOperationCompleted = AddressOf Me.OnGetSInfoOperationCompleted
            End If
            Me.InvokeAsync("GetSInfo", New Object() {SybemexCode}, Me.GetSInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSInfoOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the jagged array in the reply is discarded.
            If (Not (Me.GetSInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSInfoCompleted(Me, New GetSInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same upper-case SYBEMEXCode as GetPrefNote and returns a DataSet rebuilt from
        ''' the schema and rows in the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSPref", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetSPref(ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' One-entry array holding SYBEMEXCode.
            Dim results() As Object = Me.Invoke("GetSPref", New Object() {SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSPrefAsync(ByVal SYBEMEXCode As String)
            Me.GetSPrefAsync(SYBEMEXCode, Nothing)
        End Sub
        
        Public Overloads Sub GetSPrefAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' The GetSPref delegate is filled lazily and kept.
            If (Me.GetSPrefOperationCompleted Is Nothing) Then
                Me.GetSPrefOperationCompleted = AddressOf Me.OnGetSPrefOperationCompleted
            End If
            Me.InvokeAsync("GetSPref", New Object() {SYBEMEXCode}, Me.GetSPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSPrefOperationCompleted(ByVal arg As Object)
            ' Raises GetSPrefCompleted only when a handler is attached.
            If (Not (Me.GetSPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSPrefCompleted(Me, New GetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The XmlNode return type means the serializer does no mapping: the caller gets the result
        ''' element's XML as sent and must read it by element and attribute names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetSPrefAll", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetSPrefAll(ByVal SybemexCode As String) As System.Xml.XmlNode
            ' Takes the mixed-case SybemexCode, not the upper-case spelling GetSPref uses.
            Dim results() As Object = Me.Invoke("GetSPrefAll", New Object() {SybemexCode})
            ' Nothing comes back if the reply has no result element, so callers should test the
            ' node before reading it.
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetSPrefAllAsync(ByVal SybemexCode As String)
            ' Forwards with a Nothing userState.
            Me.GetSPrefAllAsync(SybemexCode, Nothing)
        End Sub
        
        Public Overloads Sub GetSPrefAllAsync(ByVal SybemexCode As String, ByVal userState As Object)
            ' The delegate is created on the first GetSPrefAllAsync call and stored for reuse.
            If (Me.GetSPrefAllOperationCompleted Is Nothing) Then
                Me.GetSPrefAllOperationCompleted = AddressOf Me.OnGetSPrefAllOperationCompleted
            End If
            ' Sends the same one-entry array as GetSPrefAll, and the reply arrives later through
            ' the stored callback.
            Me.InvokeAsync("GetSPrefAll", New Object() {SybemexCode}, Me.GetSPrefAllOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
