Imports System.ComponentModel

' The completion delegates and event arguments of the proxy's Async calls, and the two response
' types that DalnoRenResponse includes, on the pattern of the generated ones in the sibling
' folders.
Namespace Dalnoren.ACWepSuppAll
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class VerInfo
        Inherits DalnoRenResponse
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class SYBEMEXError
        Inherits DalnoRenResponse
    End Class
    
    Public Delegate Sub ACDelPGUserCompletedEventHandler(ByVal sender As Object, ByVal e As ACDelPGUserCompletedEventArgs)
    Public Delegate Sub ACGetPGUserCompletedEventHandler(ByVal sender As Object, ByVal e As ACGetPGUserCompletedEventArgs)
    Public Delegate Sub ACGetSPrefCompletedEventHandler(ByVal sender As Object, ByVal e As ACGetSPrefCompletedEventArgs)
    Public Delegate Sub ACGetSuppPrefCompletedEventHandler(ByVal sender As Object, ByVal e As ACGetSuppPrefCompletedEventArgs)
    Public Delegate Sub ACUpPGUserCompletedEventHandler(ByVal sender As Object, ByVal e As ACUpPGUserCompletedEventArgs)
    Public Delegate Sub AddNewUserCompletedEventHandler(ByVal sender As Object, ByVal e As AddNewUserCompletedEventArgs)
    Public Delegate Sub AUCDCompletedEventHandler(ByVal sender As Object, ByVal e As AUCDCompletedEventArgs)
    Public Delegate Sub CheckVersionCompletedEventHandler(ByVal sender As Object, ByVal e As CheckVersionCompletedEventArgs)
    Public Delegate Sub CheckVersionEPSCompletedEventHandler(ByVal sender As Object, ByVal e As CheckVersionEPSCompletedEventArgs)
    Public Delegate Sub CreateNoteCompletedEventHandler(ByVal sender As Object, ByVal e As CreateNoteCompletedEventArgs)
    Public Delegate Sub CreateNotePRTCompletedEventHandler(ByVal sender As Object, ByVal e As CreateNotePRTCompletedEventArgs)
    Public Delegate Sub CreateQueryCompletedEventHandler(ByVal sender As Object, ByVal e As CreateQueryCompletedEventArgs)
    Public Delegate Sub CWREPCompletedEventHandler(ByVal sender As Object, ByVal e As CWREPCompletedEventArgs)
    Public Delegate Sub DelNoteCompletedEventHandler(ByVal sender As Object, ByVal e As DelNoteCompletedEventArgs)
    Public Delegate Sub ECPFileHandlingCompletedEventHandler(ByVal sender As Object, ByVal e As ECPFileHandlingCompletedEventArgs)
    Public Delegate Sub GetActNoteCompletedEventHandler(ByVal sender As Object, ByVal e As GetActNoteCompletedEventArgs)
    Public Delegate Sub GetAllPGCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllPGCompletedEventArgs)
    Public Delegate Sub GetAllPGECPCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllPGECPCompletedEventArgs)
    Public Delegate Sub GetAllSuppCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllSuppCompletedEventArgs)
    Public Delegate Sub GetAllSuppWEBCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllSuppWEBCompletedEventArgs)
    Public Delegate Sub GetAllVehiclesCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllVehiclesCompletedEventArgs)
    Public Delegate Sub GetAllVehicles2CompletedEventHandler(ByVal sender As Object, ByVal e As GetAllVehicles2CompletedEventArgs)
    Public Delegate Sub GetAllVehiclesNEWCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllVehiclesNEWCompletedEventArgs)
    Public Delegate Sub GetAuditLogCompletedEventHandler(ByVal sender As Object, ByVal e As GetAuditLogCompletedEventArgs)
    Public Delegate Sub GetBuyCompletedEventHandler(ByVal sender As Object, ByVal e As GetBuyCompletedEventArgs)
    Public Delegate Sub GetBuyNewCompletedEventHandler(ByVal sender As Object, ByVal e As GetBuyNewCompletedEventArgs)
    Public Delegate Sub GetCrefCompletedEventHandler(ByVal sender As Object, ByVal e As GetCrefCompletedEventArgs)
    Public Delegate Sub GetCustDatQCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustDatQCompletedEventArgs)
    Public Delegate Sub GetDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetDataCompletedEventArgs)
    Public Delegate Sub GetDataNewCompletedEventHandler(ByVal sender As Object, ByVal e As GetDataNewCompletedEventArgs)
    Public Delegate Sub GetDataSubGrpCompletedEventHandler(ByVal sender As Object, ByVal e As GetDataSubGrpCompletedEventArgs)
    Public Delegate Sub GetDatQCompletedEventHandler(ByVal sender As Object, ByVal e As GetDatQCompletedEventArgs)
    Public Delegate Sub GetExDetsCompletedEventHandler(ByVal sender As Object, ByVal e As GetExDetsCompletedEventArgs)
    Public Delegate Sub GetExhaustCompletedEventHandler(ByVal sender As Object, ByVal e As GetExhaustCompletedEventArgs)
    Public Delegate Sub GetGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As GetGroupsCompletedEventArgs)
    Public Delegate Sub GetHOCodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetHOCodeCompletedEventArgs)
    Public Delegate Sub GetLoginDECCompletedEventHandler(ByVal sender As Object, ByVal e As GetLoginDECCompletedEventArgs)
    Public Delegate Sub GetNewCompletedEventHandler(ByVal sender As Object, ByVal e As GetNewCompletedEventArgs)
    Public Delegate Sub GetNoteCompletedEventHandler(ByVal sender As Object, ByVal e As GetNoteCompletedEventArgs)
    Public Delegate Sub GetPartsDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataCompletedEventArgs)
    Public Delegate Sub GetPartsData3CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsData3CompletedEventArgs)
    Public Delegate Sub GetPartsData4CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsData4CompletedEventArgs)
    Public Delegate Sub GetPartsDataLCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLCompletedEventArgs)
    Public Delegate Sub GetPartsDataLAPCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLAPCompletedEventArgs)
    Public Delegate Sub GetPartsDataLCOMPCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLCOMPCompletedEventArgs)
    Public Delegate Sub GetPartsDataLECPCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLECPCompletedEventArgs)
    Public Delegate Sub GetPartsDataLECPTESTCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLECPTESTCompletedEventArgs)
    Public Delegate Sub GetPartsDataLJuneCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLJuneCompletedEventArgs)
    Public Delegate Sub GetPartsDataLMultiPGCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLMultiPGCompletedEventArgs)
    Public Delegate Sub GetPartsDataLMultiPGCOMPCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLMultiPGCOMPCompletedEventArgs)
    Public Delegate Sub GetPartsDataLMultiPGwebCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLMultiPGwebCompletedEventArgs)
    Public Delegate Sub GetPartsDataLMultiPGwebCOMPCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLMultiPGwebCOMPCompletedEventArgs)
    Public Delegate Sub GetPartsDataLUPCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLUPCompletedEventArgs)
    Public Delegate Sub GetPartsDataSUPPCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataSUPPCompletedEventArgs)
    Public Delegate Sub GetPartsSecCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsSecCompletedEventArgs)
    Public Delegate Sub GetPartsSecLCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsSecLCompletedEventArgs)
    Public Delegate Sub GetPartsSecLFTCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsSecLFTCompletedEventArgs)
    Public Delegate Sub GetPGrpCompletedEventHandler(ByVal sender As Object, ByVal e As GetPGrpCompletedEventArgs)
    Public Delegate Sub GetPLineCompletedEventHandler(ByVal sender As Object, ByVal e As GetPLineCompletedEventArgs)
    Public Delegate Sub GetPrefNoteCompletedEventHandler(ByVal sender As Object, ByVal e As GetPrefNoteCompletedEventArgs)
    Public Delegate Sub GetSecInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetSecInfoCompletedEventArgs)
    Public Delegate Sub GetSecOthCompletedEventHandler(ByVal sender As Object, ByVal e As GetSecOthCompletedEventArgs)
    Public Delegate Sub GetSecOthFTCompletedEventHandler(ByVal sender As Object, ByVal e As GetSecOthFTCompletedEventArgs)
    Public Delegate Sub GetSecOthFTECPCompletedEventHandler(ByVal sender As Object, ByVal e As GetSecOthFTECPCompletedEventArgs)
    Public Delegate Sub GetSHistCompletedEventHandler(ByVal sender As Object, ByVal e As GetSHistCompletedEventArgs)
    Public Delegate Sub GetSInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetSInfoCompletedEventArgs)
    Public Delegate Sub GetSPrefCompletedEventHandler(ByVal sender As Object, ByVal e As GetSPrefCompletedEventArgs)
    Public Delegate Sub GetSPrefAllCompletedEventHandler(ByVal sender As Object, ByVal e As GetSPrefAllCompletedEventArgs)
    Public Delegate Sub GetStEndYearCompletedEventHandler(ByVal sender As Object, ByVal e As GetStEndYearCompletedEventArgs)
    Public Delegate Sub GetSubGrpCompletedEventHandler(ByVal sender As Object, ByVal e As GetSubGrpCompletedEventArgs)
    Public Delegate Sub GetSuppCompletedEventHandler(ByVal sender As Object, ByVal e As GetSuppCompletedEventArgs)
    Public Delegate Sub GetSuppDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As GetSuppDetailsCompletedEventArgs)
    Public Delegate Sub GetSuppNewCompletedEventHandler(ByVal sender As Object, ByVal e As GetSuppNewCompletedEventArgs)
    Public Delegate Sub GetSuppPrefCompletedEventHandler(ByVal sender As Object, ByVal e As GetSuppPrefCompletedEventArgs)
    Public Delegate Sub GetTmCompletedEventHandler(ByVal sender As Object, ByVal e As GetTmCompletedEventArgs)
    Public Delegate Sub GetYearCompletedEventHandler(ByVal sender As Object, ByVal e As GetYearCompletedEventArgs)
    Public Delegate Sub GetYearsCompletedEventHandler(ByVal sender As Object, ByVal e As GetYearsCompletedEventArgs)
    Public Delegate Sub LoadParamCompletedEventHandler(ByVal sender As Object, ByVal e As LoadParamCompletedEventArgs)
    Public Delegate Sub LoadParamsCompletedEventHandler(ByVal sender As Object, ByVal e As LoadParamsCompletedEventArgs)
    Public Delegate Sub PartLookupCompletedEventHandler(ByVal sender As Object, ByVal e As PartLookupCompletedEventArgs)
    Public Delegate Sub PartsPostCompletedEventHandler(ByVal sender As Object, ByVal e As PartsPostCompletedEventArgs)
    Public Delegate Sub PrefReportCompletedEventHandler(ByVal sender As Object, ByVal e As PrefReportCompletedEventArgs)
    Public Delegate Sub PrefUnusedCompletedEventHandler(ByVal sender As Object, ByVal e As PrefUnusedCompletedEventArgs)
    Public Delegate Sub SaveParamCompletedEventHandler(ByVal sender As Object, ByVal e As SaveParamCompletedEventArgs)
    Public Delegate Sub SendEMailCompletedEventHandler(ByVal sender As Object, ByVal e As SendEMailCompletedEventArgs)
    Public Delegate Sub SendEMailATCompletedEventHandler(ByVal sender As Object, ByVal e As SendEMailATCompletedEventArgs)
    Public Delegate Sub UpACParamsCompletedEventHandler(ByVal sender As Object, ByVal e As UpACParamsCompletedEventArgs)
    Public Delegate Sub UpdateDataErrorsCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateDataErrorsCompletedEventArgs)
    Public Delegate Sub UpdateNoteCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateNoteCompletedEventArgs)
    Public Delegate Sub UpdatePrefsCompletedEventHandler(ByVal sender As Object, ByVal e As UpdatePrefsCompletedEventArgs)
    Public Delegate Sub UpdatePrefsNewCompletedEventHandler(ByVal sender As Object, ByVal e As UpdatePrefsNewCompletedEventArgs)
    Public Delegate Sub UpdateSuppWebCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateSuppWebCompletedEventArgs)
    Public Delegate Sub UpdateVrmErrorsCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateVrmErrorsCompletedEventArgs)
    Public Delegate Sub UpLogCompletedEventHandler(ByVal sender As Object, ByVal e As UpLogCompletedEventArgs)
    Public Delegate Sub UPmscCompletedEventHandler(ByVal sender As Object, ByVal e As UPmscCompletedEventArgs)
    Public Delegate Sub UPmsgCompletedEventHandler(ByVal sender As Object, ByVal e As UPmsgCompletedEventArgs)
    Public Delegate Sub UPPWCompletedEventHandler(ByVal sender As Object, ByVal e As UPPWCompletedEventArgs)
    Public Delegate Sub UPQueryCompletedEventHandler(ByVal sender As Object, ByVal e As UPQueryCompletedEventArgs)
    Public Delegate Sub UpSINFCompletedEventHandler(ByVal sender As Object, ByVal e As UpSINFCompletedEventArgs)
    Public Delegate Sub UpTmCompletedEventHandler(ByVal sender As Object, ByVal e As UpTmCompletedEventArgs)
    Public Delegate Sub UpVrmCompletedEventHandler(ByVal sender As Object, ByVal e As UpVrmCompletedEventArgs)
    Public Delegate Sub UpVRMerrCompletedEventHandler(ByVal sender As Object, ByVal e As UpVRMerrCompletedEventArgs)
    Public Delegate Sub UPvrmQCompletedEventHandler(ByVal sender As Object, ByVal e As UPvrmQCompletedEventArgs)
    Public Delegate Sub UseUniPartCompletedEventHandler(ByVal sender As Object, ByVal e As UseUniPartCompletedEventArgs)
    Public Delegate Sub VersionCheckCompletedEventHandler(ByVal sender As Object, ByVal e As VersionCheckCompletedEventArgs)
    Public Delegate Sub WebGetEngCompletedEventHandler(ByVal sender As Object, ByVal e As WebGetEngCompletedEventArgs)
    Public Delegate Sub WebGetMfgCompletedEventHandler(ByVal sender As Object, ByVal e As WebGetMfgCompletedEventArgs)
    Public Delegate Sub WebGetModelCompletedEventHandler(ByVal sender As Object, ByVal e As WebGetModelCompletedEventArgs)
    Public Delegate Sub WebGetSInfoCompletedEventHandler(ByVal sender As Object, ByVal e As WebGetSInfoCompletedEventArgs)
    Public Delegate Sub WebGetSubModelCompletedEventHandler(ByVal sender As Object, ByVal e As WebGetSubModelCompletedEventArgs)
    Public Delegate Sub XGETMGCCompletedEventHandler(ByVal sender As Object, ByVal e As XGETMGCCompletedEventArgs)
    Public Delegate Sub XGETTCompletedEventHandler(ByVal sender As Object, ByVal e As XGETTCompletedEventArgs)
    Public Delegate Sub XGGetGRPCompletedEventHandler(ByVal sender As Object, ByVal e As XGGetGRPCompletedEventArgs)
    Public Delegate Sub XGGetSGMCompletedEventHandler(ByVal sender As Object, ByVal e As XGGetSGMCompletedEventArgs)
    Public Delegate Sub zFTSGetRepairTimeInfosCompletedEventHandler(ByVal sender As Object, ByVal e As zFTSGetRepairTimeInfosCompletedEventArgs)
    Public Delegate Sub zFTSRepairTasksWithInfosCompletedEventHandler(ByVal sender As Object, ByVal e As zFTSRepairTasksWithInfosCompletedEventArgs)
    Public Delegate Sub zFTSRepairTimeSubNodesCompletedEventHandler(ByVal sender As Object, ByVal e As zFTSRepairTimeSubNodesCompletedEventArgs)
    Public Delegate Sub zFTSRepairTimeTypesCompletedEventHandler(ByVal sender As Object, ByVal e As zFTSRepairTimeTypesCompletedEventArgs)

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

    Public Class ACGetSPrefCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of String()())
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class ACGetSuppPrefCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of String()())
        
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

    Public Class CWREPCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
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

    Public Class ECPFileHandlingCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of String)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetActNoteCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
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

    Public Class GetAllSuppCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetAllVehiclesCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Xml.XmlNode)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetAllVehicles2CompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Xml.XmlNode)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetAllVehiclesNEWCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Xml.XmlNode)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetAuditLogCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetBuyCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetBuyNewCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetCrefCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetCustDatQCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetDataCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetDataNewCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetDataSubGrpCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetDatQCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetExDetsCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetExhaustCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetGroupsCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Xml.XmlNode)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetHOCodeCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetLoginDECCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetNewCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetNoteCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetPartsDataCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetPartsData3CompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetPartsData4CompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class LoadParamCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of String)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class LoadParamsCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class PrefReportCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class PrefUnusedCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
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

    Public Class SendEMailCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of String)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class SendEMailATCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of String)
        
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

    Public Class UPmsgCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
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

    Public Class UseUniPartCompletedEventArgs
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

    Public Class WebGetEngCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class WebGetMfgCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class WebGetModelCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class WebGetSInfoCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class WebGetSubModelCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class XGETMGCCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class XGETTCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class XGGetGRPCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of String()())
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class XGGetSGMCompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class
End Namespace
