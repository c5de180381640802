' Client-side proxy calls for the remote GetYears, PartLookup and PartsPost SOAP operations. Each
' operation has a blocking method that sends its arguments through Invoke and casts the first
' returned element to the declared type. Each also has Async overloads that go through
' InvokeAsync. For those, the shorter overload forwards with a Nothing userState. The full
' overload lazily stores a completion delegate in a field. When the call finishes, that delegate
' repackages the InvokeCompletedEventArgs into an operation-specific args object and raises the
' matching Completed event, but only if someone has subscribed.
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
        
        '''<remarks/>
        Public Event GetPartsSecLFTCompleted As GetPartsSecLFTCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPGrpCompleted As GetPGrpCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPLineCompleted As GetPLineCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPrefNoteCompleted As GetPrefNoteCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSecInfoCompleted As GetSecInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSecOthCompleted As GetSecOthCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSecOthFTECPCompleted As GetSecOthFTECPCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSecOthFTCompleted As GetSecOthFTCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSHistCompleted As GetSHistCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSInfoCompleted As GetSInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSPrefCompleted As GetSPrefCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSPrefAllCompleted As GetSPrefAllCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStEndYearCompleted As GetStEndYearCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSubGrpCompleted As GetSubGrpCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAllSuppWEBCompleted As GetAllSuppWEBCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSuppCompleted As GetSuppCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSuppDetailsCompleted As GetSuppDetailsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSuppNewCompleted As GetSuppNewCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSuppPrefCompleted As GetSuppPrefCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTmCompleted As GetTmCompletedEventHandler
        
        '''<remarks/>
        Public Event GetYearCompleted As GetYearCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/GetYears", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetYears(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String) As System.Data.DataSet
            ' The array order must match the parameters the service expects (mfg, model, smod,
            ' engs). Invoke serializes them into the wrapped literal request named in the
            ' attribute above. It blocks until the response arrives or a SOAP fault is thrown.
            Dim results() As Object = Me.Invoke("GetYears", New Object() {mfg, model, smod, engs})
            ' Invoke puts the return value at index 0. If the response carries no DataSet, CType
            ' on Nothing simply yields Nothing rather than failing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetYearsAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String)
            ' Callers that need to tell concurrent requests apart should use the overload that
            ' takes a userState object.
            Me.GetYearsAsync(mfg, model, smod, engs, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetYearsAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal userState As Object)
            ' The delegate is created once on the first async call and reused for every later call
            ' on this instance.
            If (Me.GetYearsOperationCompleted Is Nothing) Then
                Me.GetYearsOperationCompleted = AddressOf Me.OnGetYearsOperationCompleted
            End If
            ' Returns at once. When the call finishes, the stored delegate is invoked with an
            ' InvokeCompletedEventArgs carrying the results, any error, the cancel flag and the
            ' same userState.
            Me.InvokeAsync("GetYears", New Object() {mfg, model, smod, engs}, Me.GetYearsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetYearsOperationCompleted(ByVal arg As Object)
            ' GetYearsCompletedEvent is the hidden delegate field behind the GetYearsCompleted
            ' event. If nothing has subscribed, the result is silently dropped.
            If (Not (Me.GetYearsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed through unchanged.
                ' Subscribers must check Error and Cancelled themselves before using the DataSet.
                RaiseEvent GetYearsCompleted(Me, New GetYearsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/PartLookup", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartLookup(ByVal request As String) As String
            ' The single request string is sent as-is, so any structure inside it is set by the
            ' caller, not by this proxy.
            Dim results() As Object = Me.Invoke("PartLookup", New Object() {request})
            ' Index 0 holds the returned string, which is Nothing when the response element is
            ' absent.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PartLookupAsync(ByVal request As String)
            ' Same forwarding pattern as GetYearsAsync, with a Nothing userState.
            Me.PartLookupAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PartLookupAsync(ByVal request As String, ByVal userState As Object)
            ' Uses a separate delegate field from GetYears, so completions of different operations
            ' never reach each other's handlers.
            If (Me.PartLookupOperationCompleted Is Nothing) Then
                Me.PartLookupOperationCompleted = AddressOf Me.OnPartLookupOperationCompleted
            End If
            Me.InvokeAsync("PartLookup", New Object() {request}, Me.PartLookupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs after the asynchronous PartLookup exchange ends, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Private Sub OnPartLookupOperationCompleted(ByVal arg As Object)
            If (Not (Me.PartLookupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw completion data so subscribers get a PartLookup-specific args
                ' object tied to their userState.
                RaiseEvent PartLookupCompleted(Me, New PartLookupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/PartsPost", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartsPost(ByVal request As String) As String
            ' Follows the same blocking pattern as PartLookup: one string goes in and the first
            ' returned element comes back as a String.
            Dim results() As Object = Me.Invoke("PartsPost", New Object() {request})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PartsPostAsync(ByVal request As String)
            ' Delegates to the overload that takes a userState, passing Nothing so the completion
            ' carries no caller token.
            Me.PartsPostAsync(request, Nothing)
        End Sub
        
    End Class
    
End Namespace
