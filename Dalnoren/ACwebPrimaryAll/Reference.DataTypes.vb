Imports System.ComponentModel

' The completion delegates and event arguments of the proxy's Async calls, and the data classes
' that its operations take, on the pattern of the generated ones in the sibling folders.
Namespace Dalnoren.ACwebPrimaryAll
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class clsNotes
        Public Property Man As String
        Public Property Model As String
        Public Property Smod As String
        Public Property Yr As Integer
        Public Property Es As Double
        Public Property Com As String
        Public Property V As Integer
        Public Property Sec As String
        Public Property Part As String
        Public Property Mc As String
        Public Property Nv As String
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class clsQuery
        Public Property Man As String
        Public Property Model As String
        Public Property Smod As String
        Public Property Yr As Integer
        Public Property Es As Double
        Public Property Com As String
        Public Property V As Integer
        Public Property Sec As String
        Public Property Part As String
        Public Property Mc As String
        Public Property Nv As String
        Public Property Cd As String
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class clsDelNote
        Public Property Nid As Integer
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class pg
        Public Property a As String
        Public Property b As String
        Public Property mamcode As String
        Public Property c As String
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class clsProdGrp
        Public Property pgs As pg()
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class SuppPref
        Public Property SecCode As String
        Public Property SPref As Integer
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class clsSuppPrefs
        Public Property CustomerID As String
        Public Property Prefs As SuppPref()
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class SuppPrefs
        Public Property SecCode As String
        Public Property SPref As Integer
        Public Property SubGp As String
        Public Property PS As String
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class clsSuppPrefsNew
        Public Property CustomerID As String
        Public Property Prefs As SuppPrefs()
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class SuppEmail
        Public Property sname As String
        Public Property email As String
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class clsSuppEmail
        Public Property CustomerID As String
        Public Property emails As SuppEmail()
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class PGType
        <System.Xml.Serialization.XmlElementAttribute("spg")>  _
            Public Property spg As String()
        Public Property err As String
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
            Public Property pg As String
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class UpdatePrefResponseStructure
        Inherits DalnoRenResponse
        Public Property Updated As Boolean
        Public Property Description As String
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class VerInfo
        Inherits DalnoRenResponse
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class SYBEMEXError
        Inherits DalnoRenResponse
    End Class
    
    Public Delegate Sub ACDelPGUserCompletedEventHandler(ByVal sender As Object, ByVal e As ACDelPGUserCompletedEventArgs)
    Public Delegate Sub ACGetPGUserCompletedEventHandler(ByVal sender As Object, ByVal e As ACGetPGUserCompletedEventArgs)
    Public Delegate Sub ACUpPGUserCompletedEventHandler(ByVal sender As Object, ByVal e As ACUpPGUserCompletedEventArgs)
    Public Delegate Sub AddNewUserCompletedEventHandler(ByVal sender As Object, ByVal e As AddNewUserCompletedEventArgs)
    Public Delegate Sub AUCDCompletedEventHandler(ByVal sender As Object, ByVal e As AUCDCompletedEventArgs)
    Public Delegate Sub CheckVersionCompletedEventHandler(ByVal sender As Object, ByVal e As CheckVersionCompletedEventArgs)
    Public Delegate Sub CheckVersionEPSCompletedEventHandler(ByVal sender As Object, ByVal e As CheckVersionEPSCompletedEventArgs)
    Public Delegate Sub CreateNoteCompletedEventHandler(ByVal sender As Object, ByVal e As CreateNoteCompletedEventArgs)
    Public Delegate Sub CreateNotePRTCompletedEventHandler(ByVal sender As Object, ByVal e As CreateNotePRTCompletedEventArgs)
    Public Delegate Sub CreateQueryCompletedEventHandler(ByVal sender As Object, ByVal e As CreateQueryCompletedEventArgs)
    Public Delegate Sub DelNoteCompletedEventHandler(ByVal sender As Object, ByVal e As DelNoteCompletedEventArgs)
    Public Delegate Sub GetAllPGCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllPGCompletedEventArgs)
    Public Delegate Sub GetAllPGECPCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllPGECPCompletedEventArgs)
    Public Delegate Sub GetPartsDataLCOMPv7CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLCOMPv7CompletedEventArgs)
    Public Delegate Sub GetPartsDataLMultiPGwebCOMPV7CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLMultiPGwebCOMPV7CompletedEventArgs)
    Public Delegate Sub PartLookupCompletedEventHandler(ByVal sender As Object, ByVal e As PartLookupCompletedEventArgs)
    Public Delegate Sub PartsPostCompletedEventHandler(ByVal sender As Object, ByVal e As PartsPostCompletedEventArgs)
    Public Delegate Sub SaveParamCompletedEventHandler(ByVal sender As Object, ByVal e As SaveParamCompletedEventArgs)
    Public Delegate Sub UpACParamsCompletedEventHandler(ByVal sender As Object, ByVal e As UpACParamsCompletedEventArgs)
    Public Delegate Sub UpdateDataErrorsCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateDataErrorsCompletedEventArgs)
    Public Delegate Sub UpdateNoteCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateNoteCompletedEventArgs)
    Public Delegate Sub UpdatePrefsCompletedEventHandler(ByVal sender As Object, ByVal e As UpdatePrefsCompletedEventArgs)
    Public Delegate Sub UpdatePrefsNewCompletedEventHandler(ByVal sender As Object, ByVal e As UpdatePrefsNewCompletedEventArgs)
    Public Delegate Sub UpdateSuppWebCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateSuppWebCompletedEventArgs)
    Public Delegate Sub UpdateVrmErrorsCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateVrmErrorsCompletedEventArgs)
    Public Delegate Sub UpLogCompletedEventHandler(ByVal sender As Object, ByVal e As UpLogCompletedEventArgs)
    Public Delegate Sub UPmscCompletedEventHandler(ByVal sender As Object, ByVal e As UPmscCompletedEventArgs)
    Public Delegate Sub UPPWCompletedEventHandler(ByVal sender As Object, ByVal e As UPPWCompletedEventArgs)
    Public Delegate Sub UPQueryCompletedEventHandler(ByVal sender As Object, ByVal e As UPQueryCompletedEventArgs)
    Public Delegate Sub UpSINFCompletedEventHandler(ByVal sender As Object, ByVal e As UpSINFCompletedEventArgs)
    Public Delegate Sub UpTmCompletedEventHandler(ByVal sender As Object, ByVal e As UpTmCompletedEventArgs)
    Public Delegate Sub UpVrmCompletedEventHandler(ByVal sender As Object, ByVal e As UpVrmCompletedEventArgs)
    Public Delegate Sub UpVRMerrCompletedEventHandler(ByVal sender As Object, ByVal e As UpVRMerrCompletedEventArgs)
    Public Delegate Sub UPvrmQCompletedEventHandler(ByVal sender As Object, ByVal e As UPvrmQCompletedEventArgs)
    Public Delegate Sub VehicleProductLookupCompletedEventHandler(ByVal sender As Object, ByVal e As VehicleProductLookupCompletedEventArgs)
    Public Delegate Sub VersionCheckCompletedEventHandler(ByVal sender As Object, ByVal e As VersionCheckCompletedEventArgs)

    Public Class ACDelPGUserCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class ACGetPGUserCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of PGType())
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class ACUpPGUserCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class AddNewUserCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class AUCDCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class CheckVersionCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class CheckVersionEPSCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class CreateNoteCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class CreateNotePRTCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class CreateQueryCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class DelNoteCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetAllPGCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of PGType())
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetAllPGECPCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of PGType())
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetPartsDataLCOMPv7CompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetPartsDataLMultiPGwebCOMPV7CompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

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

    Public Class SaveParamCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpACParamsCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpdateDataErrorsCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpdateNoteCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpdatePrefsCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpdatePrefsNewCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpdateSuppWebCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpdateVrmErrorsCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpLogCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UPmscCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UPPWCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UPQueryCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpSINFCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpTmCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpVrmCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UpVRMerrCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class UPvrmQCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of DalnoRenResponse)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class VehicleProductLookupCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class VersionCheckCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of VerInfo)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class
End Namespace
