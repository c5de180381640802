Imports System.ComponentModel
Imports Dalnoren.ACWepSuppAll

' The completion delegates and event arguments of the proxy's Async calls, and the members that
' this copy of the class lacks, on the pattern of the generated ones in the sibling folders.
Namespace Dalnoren.ACWebBackup
    
    Partial Public Class ACWeb1
        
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
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSuppDetails", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSuppDetails() As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetSuppDetails", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSuppDetailsAsync()
            Me.GetSuppDetailsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetSuppDetailsAsync(ByVal userState As Object)
            If (Me.GetSuppDetailsOperationCompleted Is Nothing) Then
                Me.GetSuppDetailsOperationCompleted = AddressOf Me.OnGetSuppDetailsOperationCompleted
            End If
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
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/GetSuppPref", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSuppPref(ByVal SubGrp As String, ByVal CustCode As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetSuppPref", New Object() {SubGrp, CustCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String)
            Me.GetSuppPrefAsync(SubGrp, CustCode, Nothing)
        End Sub
        
        
        Public Overloads Sub GetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String, ByVal userState As Object)
            If (Me.GetSuppPrefOperationCompleted Is Nothing) Then
                Me.GetSuppPrefOperationCompleted = AddressOf Me.OnGetSuppPrefOperationCompleted
            End If
            Me.InvokeAsync("GetSuppPref", New Object() {SubGrp, CustCode}, Me.GetSuppPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSuppPrefOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSuppPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSuppPrefCompleted(Me, New GetSuppPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/GetTm", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTm() As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetTm", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetTmAsync()
            Me.GetTmAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetTmAsync(ByVal userState As Object)
            If (Me.GetTmOperationCompleted Is Nothing) Then
                Me.GetTmOperationCompleted = AddressOf Me.OnGetTmOperationCompleted
            End If
            Me.InvokeAsync("GetTm", New Object(-1) {}, Me.GetTmOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTmOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTmCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTmCompleted(Me, New GetTmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/GetYear", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetYear(ByVal mfg As String, ByVal modl As String, ByVal smod As String, ByVal engs As Double) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetYear", New Object() {mfg, modl, smod, engs})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetYearAsync(ByVal mfg As String, ByVal modl As String, ByVal smod As String, ByVal engs As Double)
            Me.GetYearAsync(mfg, modl, smod, engs, Nothing)
        End Sub
        
        Public Overloads Sub GetYearAsync(ByVal mfg As String, ByVal modl As String, ByVal smod As String, ByVal engs As Double, ByVal userState As Object)
            If (Me.GetYearOperationCompleted Is Nothing) Then
                Me.GetYearOperationCompleted = AddressOf Me.OnGetYearOperationCompleted
            End If
            Me.InvokeAsync("GetYear", New Object() {mfg, modl, smod, engs}, Me.GetYearOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetYearOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetYearCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetYearCompleted(Me, New GetYearCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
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
    
    Public Delegate Sub PartLookupCompletedEventHandler(ByVal sender As Object, ByVal e As PartLookupCompletedEventArgs)
    Public Delegate Sub PartsPostCompletedEventHandler(ByVal sender As Object, ByVal e As PartsPostCompletedEventArgs)

    Public Class PartLookupCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of String)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class PartsPostCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of String)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class
End Namespace
