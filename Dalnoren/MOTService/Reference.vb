' A SOAP client for a web service with two operations: looking up MOT history by vehicle
' registration and recording a request with a registration, a timestamp, a code and a PC name.
' Each operation has a blocking method that calls Invoke and returns the first result as a String.
' Each also has an async pair that calls InvokeAsync with a cached callback; that callback raises
' a completed event carrying an event-args object whose Result rethrows any failure. The Url and
' UseDefaultCredentials properties are shadowed so that default credentials are turned on for
' local endpoints and turned off again when the URL moves elsewhere, unless a caller set them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.MOTService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MotHistoryServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class MotHistoryService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Built on the first async call and reused by every later one, so both async overloads
        ''' share one delegate.
        ''' </summary>
        Private GetMotHistoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertMOTRequestOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor turned default credentials on itself; any assignment
        ''' through UseDefaultCredentials makes it True.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings and is assigned through the shadowed
            ' Url setter below.
            Me.Url = My.MySettings.Default.Autocat_MOTService_MotHistoryService
            ' For example, a URL on localhost port 8080 turns default credentials on and leaves
            ' the flag False, so a later move to a remote URL can undo it. Localhost on port 80
            ' does not count as local here.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three checks must hold: the current URL is local, the credentials were not
                ' set by a caller, and the new URL is not local. Moving from localhost:8080 to a
                ' remote host therefore clears the credentials the constructor turned on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning either True or False marks the credentials as set by a caller, so the Url
        ''' setter never changes them afterwards.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GetMotHistoryCompleted As GetMotHistoryCompletedEventHandler
        
        Public Event InsertMOTRequestCompleted As InsertMOTRequestCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetMotHistory", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMotHistory(ByVal vehicleRegistration As String) As String
            ' The registration is the only parameter sent. A SOAP fault comes back as an exception
            ' from Invoke rather than as a result.
            Dim results() As Object = Me.Invoke("GetMotHistory", New Object() {vehicleRegistration})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetMotHistoryAsync(ByVal vehicleRegistration As String)
            Me.GetMotHistoryAsync(vehicleRegistration, Nothing)
        End Sub
        
        Public Overloads Sub GetMotHistoryAsync(ByVal vehicleRegistration As String, ByVal userState As Object)
            ' The delegate is created only once, so repeated async calls do not allocate a new
            ' callback each time.
            If (Me.GetMotHistoryOperationCompleted Is Nothing) Then
                Me.GetMotHistoryOperationCompleted = AddressOf Me.OnGetMotHistoryOperationCompleted
            End If
            Me.InvokeAsync("GetMotHistory", New Object() {vehicleRegistration}, Me.GetMotHistoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMotHistoryOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the results and any error are dropped without notice.
            If (Not (Me.GetMotHistoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMotHistoryCompleted(Me, New GetMotHistoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertMOTRequest", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertMOTRequest(ByVal VRM As String, ByVal RequestedAt As Date, ByVal SYBEMEXCode As String, ByVal PCName As String) As String
            ' The array order must match the parameter order above, because Invoke maps the values
            ' to message elements by position.
            Dim results() As Object = Me.Invoke("InsertMOTRequest", New Object() {VRM, RequestedAt, SYBEMEXCode, PCName})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub InsertMOTRequestAsync(ByVal VRM As String, ByVal RequestedAt As Date, ByVal SYBEMEXCode As String, ByVal PCName As String)
            Me.InsertMOTRequestAsync(VRM, RequestedAt, SYBEMEXCode, PCName, Nothing)
        End Sub
        
        Public Overloads Sub InsertMOTRequestAsync(ByVal VRM As String, ByVal RequestedAt As Date, ByVal SYBEMEXCode As String, ByVal PCName As String, ByVal userState As Object)
            If (Me.InsertMOTRequestOperationCompleted Is Nothing) Then
                Me.InsertMOTRequestOperationCompleted = AddressOf Me.OnInsertMOTRequestOperationCompleted
            End If
            Me.InvokeAsync("InsertMOTRequest", New Object() {VRM, RequestedAt, SYBEMEXCode, PCName}, Me.InsertMOTRequestOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertMOTRequestOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertMOTRequestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InsertMOTRequestCompleted(Me, New InsertMOTRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes the userState token to the base class, which cancels the pending async call
        ''' started with that same token.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetMotHistoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw result array from the completed call; Result reads only element 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' RaiseExceptionIfNecessary throws when the call was cancelled or failed, so handlers
        ''' should check Cancelled and Error before reading Result.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InsertMOTRequestCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the result array of the InsertMOTRequest call, set once in the constructor.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' This throws in the same way as GetMotHistoryCompletedEventArgs.Result when the call
        ''' failed or was cancelled; otherwise it returns the service's String reply.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
