' Acts as a SOAP client for one web service binding, extending the framework's
' SoapHttpClientProtocol, which sends the HTTP requests and deserializes the XML. The constructor
' takes the endpoint address from application settings. Two shadowing properties, Url and
' UseDefaultCredentials, share the private flag useDefaultCredentialsSetExplicitly. Together they
' turn Windows default credentials on for a local file-system endpoint and off again when the
' address moves to a non-local one, unless a caller has chosen the credential setting. One
' SendOrPostCallback field and completion events are declared per operation name.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACWebBackup

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ACWeb1Soap", [Namespace]:="https://www.vehicleparts.example/services/ACWeb/")>  _
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each field of this type holds a delegate of the kind SynchronizationContext and
        ''' AsyncOperation use to post work back to a chosen thread. The name before
        ''' OperationCompleted gives the service operation it belongs to, with one field per
        ''' operation name.
        ''' </summary>
        Private GetYearsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PartLookupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PartsPostOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PrefReportOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PrefUnusedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VersionCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveParamOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadParamsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadParamOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendEMailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendEMailATOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpACParamsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdatePrefsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdatePrefsNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateSuppWebOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateDataErrorsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateVrmErrorsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateNoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpLogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UPmscOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UPmsgOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UPPWOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UPQueryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpSINFOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpTmOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpVrmOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpVRMerrOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UPvrmQOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UseUniPartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WebGetMfgOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WebGetModelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WebGetSubModelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WebGetEngOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WebGetSInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private XGGetSGMOperationCompleted As System.Threading.SendOrPostCallback
        
        Private XGGetGRPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private XGETMGCOperationCompleted As System.Threading.SendOrPostCallback
        
        Private XGETTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The fields continue the same one-callback-per-operation pattern. The names are kept
        ''' exactly as they stand because they pair with the operation names of the service.
        ''' </summary>
        Private ACDelPGUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ACGetPGUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ACGetSPrefOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ACGetSuppPrefOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ACUpPGUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddNewUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AUCDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckVersionEPSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateNoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateNotePRTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateQueryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CWREPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DelNoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ECPFileHandlingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetActNoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllPGOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllPGECPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetExhaustOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllSuppOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllVehiclesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllVehicles2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllVehiclesNEWOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAuditLogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetBuyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetBuyNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCrefOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustDatQOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDataNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDataSubGrpOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDatQOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetExDetsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGroupsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetHOCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLoginDECOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsData3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsData4OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLJuneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' These four fields follow the same pattern. Their lowercase z prefix is part of the
        ''' operation name and must stay in step with the matching operation if that is renamed.
        ''' </summary>
        Private zFTSRepairTimeTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private zFTSRepairTimeSubNodesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private zFTSGetRepairTimeInfosOperationCompleted As System.Threading.SendOrPostCallback
        
        Private zFTSRepairTasksWithInfosOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataSUPPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGCOMPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGwebOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGwebCOMPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLCOMPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLAPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLUPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLECPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLECPTESTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsSecOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsSecLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsSecLFTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPGrpOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPLineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPrefNoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecOthOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecOthFTECPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecOthFTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSHistOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSPrefOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSPrefAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStEndYearOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSubGrpOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllSuppWEBOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSuppOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSuppDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSuppNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSuppPrefOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTmOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetYearOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials has been chosen deliberately. While it is False,
        ''' the Url setter may switch default credentials off when the endpoint leaves the local
        ''' file system. Once it is True, the caller's choice is never overridden.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below. At that moment
            ' useDefaultCredentialsSetExplicitly still has its default value of False.
            Me.Url = My.MySettings.Default.Autocat_V8_ACWebBackup_ACWeb1
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The assignment goes through the shadowed setter, which sets the explicit flag to
                ' True as a side effect. The next line must come after it and reset the flag to
                ' False; otherwise a later move to a remote URL would keep sending default
                ' credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint, the flag is set to True so that later Url changes
                ' leave UseDefaultCredentials at whatever the base class holds.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Because the property uses Shadows rather than Overrides, this logic runs only when the
        ''' object is reached through an ACWeb1-typed reference. Code holding it as
        ''' SoapHttpClientProtocol sets the base Url directly and skips the credential adjustment.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when all three conditions hold. For
                ' example, with the current URL local, the flag False, and the new value remote,
                ' UseDefaultCredentials becomes False before the address changes. If the flag is
                ' True, or if the new value is also local, credentials are left as they are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' MyBase is used rather than Me so that this automatic change does not go
                    ' through the shadowed setter and mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is replaced only after the check, because that check reads the old
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like Url, this property shadows the base member. Only assignments made through an
        ''' ACWeb1-typed reference record the choice as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even one that repeats the current value, marks the setting as
                ' deliberate. From then on the Url setter no longer turns default credentials off.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is typed by a handler delegate named after its operation. Subscribers attach
        ''' with AddHandler or Handles, and the handler signature is set by that delegate type.
        ''' </summary>
        Public Event GetYearsCompleted As GetYearsCompletedEventHandler
        
        ''' <summary>
        ''' This follows the same per-operation pattern as GetYearsCompleted, using its own handler
        ''' delegate type.
        ''' </summary>
        Public Event PartLookupCompleted As PartLookupCompletedEventHandler
        
        ''' <summary>
        ''' This is the last declared completion event and uses the same pattern with its own
        ''' handler delegate type.
        ''' </summary>
        Public Event PartsPostCompleted As PartsPostCompletedEventHandler
        
    End Class

End Namespace
