Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SYBEMEXCatBinding", [Namespace]:="http://www.quabetracs.com/commercial/wsdl/SYBEMEXCat")>  _
    Public Class SYBEMEXCatService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegates are created on first use and then reused for every later call of
        ''' the same operation.
        ''' </summary>
        Private PartLookupMsgOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PartLookupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PartsPostMsgOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PartsPostOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.Autocat_FPSWebRefRev3_SYBEMEXCatService
        End Sub
        
        Public Event PartLookupMsgCompleted As PartLookupMsgCompletedEventHandler
        
        Public Event PartLookupCompleted As PartLookupCompletedEventHandler
        
        Public Event PartsPostMsgCompleted As PartsPostMsgCompletedEventHandler
        
        Public Event PartsPostCompleted As PartsPostCompletedEventHandler
        
        ''' <summary>
        ''' In the results array from Invoke, index 0 is always the SByte "return" element. The
        ''' ByRef parameters follow in declaration order, so sMessage is at index 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://www.quabetracs.com/commercial/SYBEMEXCat#PartLookupMsg", RequestNamespace:="http://www.quabetracs.com/commercial/SYBEMEXCat", ResponseNamespace:="http://www.quabetracs.com/commercial/SYBEMEXCat")>  _
        Public Function PartLookupMsg(ByRef sMessage As String) As <System.Xml.Serialization.SoapElementAttribute("return")> SByte
            ' sMessage is sent to the server, and on return it is overwritten with the server's
            ' value.
            Dim results() As Object = Me.Invoke("PartLookupMsg", New Object() {sMessage})
            sMessage = CType(results(1),String)
            Return CType(results(0),SByte)
        End Function
        
        ''' <summary>
        ''' Returns at once. EndPartLookupMsg must be called with the same IAsyncResult to collect
        ''' the result and any SOAP fault.
        ''' </summary>
        Public Function BeginPartLookupMsg(ByVal sMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartLookupMsg", New Object() {sMessage}, callback, asyncState)
        End Function
        
        Public Function EndPartLookupMsg(ByVal asyncResult As System.IAsyncResult, ByRef sMessage As String) As SByte
            Dim results() As Object = Me.EndInvoke(asyncResult)
            sMessage = CType(results(1),String)
            Return CType(results(0),SByte)
        End Function
        
        Public Overloads Sub PartLookupMsgAsync(ByVal sMessage As String)
            Me.PartLookupMsgAsync(sMessage, Nothing)
        End Sub
        
        ''' <summary>
        ''' The completion callback is marshalled through the synchronization context current at
        ''' this call. When called from the UI thread, the Completed event is raised on that thread.
        ''' </summary>
        Public Overloads Sub PartLookupMsgAsync(ByVal sMessage As String, ByVal userState As Object)
            If (Me.PartLookupMsgOperationCompleted Is Nothing) Then
                Me.PartLookupMsgOperationCompleted = AddressOf Me.OnPartLookupMsgOperationCompleted
            End If
            Me.InvokeAsync("PartLookupMsg", New Object() {sMessage}, Me.PartLookupMsgOperationCompleted, userState)
        End Sub
        
        Private Sub OnPartLookupMsgOperationCompleted(ByVal arg As Object)
            ' PartLookupMsgCompletedEvent is the hidden backing field of the event. It is Nothing
            ' when no handler is attached, and then the result is dropped without being read.
            If (Not (Me.PartLookupMsgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PartLookupMsgCompleted(Me, New PartLookupMsgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Both strings are sent in, and both come back replaced by the server's values: sRequest
        ''' at index 1, sResponse at index 2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://www.quabetracs.com/commercial/SYBEMEXCat#PartLookup", RequestNamespace:="http://www.quabetracs.com/commercial/SYBEMEXCat", ResponseNamespace:="http://www.quabetracs.com/commercial/SYBEMEXCat")>  _
        Public Function PartLookup(ByRef sRequest As String, ByRef sResponse As String) As <System.Xml.Serialization.SoapElementAttribute("return")> SByte
            Dim results() As Object = Me.Invoke("PartLookup", New Object() {sRequest, sResponse})
            sRequest = CType(results(1),String)
            sResponse = CType(results(2),String)
            Return CType(results(0),SByte)
        End Function
        
        ''' <summary>
        ''' sResponse is part of the request here as well, because the operation declares it in/out.
        ''' </summary>
        Public Function BeginPartLookup(ByVal sRequest As String, ByVal sResponse As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartLookup", New Object() {sRequest, sResponse}, callback, asyncState)
        End Function
        
        Public Function EndPartLookup(ByVal asyncResult As System.IAsyncResult, ByRef sRequest As String, ByRef sResponse As String) As SByte
            Dim results() As Object = Me.EndInvoke(asyncResult)
            sRequest = CType(results(1),String)
            sResponse = CType(results(2),String)
            Return CType(results(0),SByte)
        End Function
        
        Public Overloads Sub PartLookupAsync(ByVal sRequest As String, ByVal sResponse As String)
            Me.PartLookupAsync(sRequest, sResponse, Nothing)
        End Sub
        
        ''' <summary>
        ''' Results and errors arrive only through PartLookupCompleted. The userState passed here is
        ''' handed back in the event args.
        ''' </summary>
        Public Overloads Sub PartLookupAsync(ByVal sRequest As String, ByVal sResponse As String, ByVal userState As Object)
            If (Me.PartLookupOperationCompleted Is Nothing) Then
                Me.PartLookupOperationCompleted = AddressOf Me.OnPartLookupOperationCompleted
            End If
            Me.InvokeAsync("PartLookup", New Object() {sRequest, sResponse}, Me.PartLookupOperationCompleted, userState)
        End Sub
        
        Private Sub OnPartLookupOperationCompleted(ByVal arg As Object)
            If (Not (Me.PartLookupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PartLookupCompleted(Me, New PartLookupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same layout as PartLookupMsg: the return code is at index 0 and the echoed message at
        ''' index 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://www.quabetracs.com/commercial/SYBEMEXCat#PartsPostMsg", RequestNamespace:="http://www.quabetracs.com/commercial/SYBEMEXCat", ResponseNamespace:="http://www.quabetracs.com/commercial/SYBEMEXCat")>  _
        Public Function PartsPostMsg(ByRef sMessage As String) As <System.Xml.Serialization.SoapElementAttribute("return")> SByte
            Dim results() As Object = Me.Invoke("PartsPostMsg", New Object() {sMessage})
            sMessage = CType(results(1),String)
            Return CType(results(0),SByte)
        End Function
        
        Public Function BeginPartsPostMsg(ByVal sMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartsPostMsg", New Object() {sMessage}, callback, asyncState)
        End Function
        
        Public Function EndPartsPostMsg(ByVal asyncResult As System.IAsyncResult, ByRef sMessage As String) As SByte
            Dim results() As Object = Me.EndInvoke(asyncResult)
            sMessage = CType(results(1),String)
            Return CType(results(0),SByte)
        End Function
        
        Public Overloads Sub PartsPostMsgAsync(ByVal sMessage As String)
            Me.PartsPostMsgAsync(sMessage, Nothing)
        End Sub
        
        Public Overloads Sub PartsPostMsgAsync(ByVal sMessage As String, ByVal userState As Object)
            If (Me.PartsPostMsgOperationCompleted Is Nothing) Then
                Me.PartsPostMsgOperationCompleted = AddressOf Me.OnPartsPostMsgOperationCompleted
            End If
            Me.InvokeAsync("PartsPostMsg", New Object() {sMessage}, Me.PartsPostMsgOperationCompleted, userState)
        End Sub
        
        Private Sub OnPartsPostMsgOperationCompleted(ByVal arg As Object)
            If (Not (Me.PartsPostMsgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PartsPostMsgCompleted(Me, New PartsPostMsgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same in/out layout as PartLookup: the return code, then sRequest, then sResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://www.quabetracs.com/commercial/SYBEMEXCat#PartsPost", RequestNamespace:="http://www.quabetracs.com/commercial/SYBEMEXCat", ResponseNamespace:="http://www.quabetracs.com/commercial/SYBEMEXCat")>  _
        Public Function PartsPost(ByRef sRequest As String, ByRef sResponse As String) As <System.Xml.Serialization.SoapElementAttribute("return")> SByte
            Dim results() As Object = Me.Invoke("PartsPost", New Object() {sRequest, sResponse})
            sRequest = CType(results(1),String)
            sResponse = CType(results(2),String)
            Return CType(results(0),SByte)
        End Function
        
        Public Function BeginPartsPost(ByVal sRequest As String, ByVal sResponse As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartsPost", New Object() {sRequest, sResponse}, callback, asyncState)
        End Function
        
        Public Function EndPartsPost(ByVal asyncResult As System.IAsyncResult, ByRef sRequest As String, ByRef sResponse As String) As SByte
            Dim results() As Object = Me.EndInvoke(asyncResult)
            sRequest = CType(results(1),String)
            sResponse = CType(results(2),String)
            Return CType(results(0),SByte)
        End Function
        
        Public Overloads Sub PartsPostAsync(ByVal sRequest As String, ByVal sResponse As String)
            Me.PartsPostAsync(sRequest, sResponse, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is also the key CancelAsync uses to cancel this call.
        ''' </summary>
        Public Overloads Sub PartsPostAsync(ByVal sRequest As String, ByVal sResponse As String, ByVal userState As Object)
            If (Me.PartsPostOperationCompleted Is Nothing) Then
                Me.PartsPostOperationCompleted = AddressOf Me.OnPartsPostOperationCompleted
            End If
            Me.InvokeAsync("PartsPost", New Object() {sRequest, sResponse}, Me.PartsPostOperationCompleted, userState)
        End Sub
        
        Private Sub OnPartsPostOperationCompleted(ByVal arg As Object)
            If (Not (Me.PartsPostCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PartsPostCompleted(Me, New PartsPostCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call that was started with the same userState. Its Completed
        ''' event still fires, with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PartLookupMsgCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' RaiseExceptionIfNecessary throws if the call failed or was cancelled. Check Error and
        ''' Cancelled before reading Result or the strings.
        ''' </summary>
        Public ReadOnly Property Result() As SByte
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SByte)
            End Get
        End Property
        
        Public ReadOnly Property sMessage() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PartLookupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SByte
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SByte)
            End Get
        End Property
        
        ''' <summary>
        ''' The server's copy of the request string, at index 1 of the results.
        ''' </summary>
        Public ReadOnly Property sRequest() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        ''' <summary>
        ''' The server's response string, at index 2 of the results.
        ''' </summary>
        Public ReadOnly Property sResponse() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PartsPostMsgCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SByte
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SByte)
            End Get
        End Property
        
        ''' <summary>
        ''' Like every accessor on these args, this throws if the call failed or was cancelled.
        ''' </summary>
        Public ReadOnly Property sMessage() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PartsPostCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SByte
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SByte)
            End Get
        End Property
        
        Public ReadOnly Property sRequest() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property sResponse() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
End Namespace
