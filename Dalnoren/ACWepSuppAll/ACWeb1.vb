' Acts as a SOAP client over HTTP, built on SoapHttpClientProtocol, and keeps the endpoint address
' and the use of the process's default credentials in step. The constructor reads the endpoint
' from application settings. It turns default credentials on only when IsLocalFileSystemWebService
' returns True for that address. The shadowed Url and UseDefaultCredentials properties share the
' useDefaultCredentialsSetExplicitly flag: the credentials setter marks the choice as the
' caller's, and the Url setter uses the flag to undo only a constructor-made default. The long run
' of SendOrPostCallback fields and the Completed events are typed for per-operation completion
' callbacks and notifications.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ACWeb1Soap", [Namespace]:="https://services.partscatalogue.example/services/ACWeb/")>  _
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each Private field from here down to the Boolean flag is a SendOrPostCallback, the
        ''' delegate type with one Object state argument that SynchronizationContext.Post and
        ''' AsyncOperation.PostOperationCompleted accept. Their names pair by stem with operations,
        ''' as ACDelPGUser here pairs with the ACDelPGUserCompleted event below, so a new operation
        ''' follows the same naming pattern.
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
        ''' False only while the credential setting is the one the constructor chose for a local
        ''' address; the shadowed UseDefaultCredentials setter turns it True, after which the Url
        ''' setter leaves credentials alone. A new Boolean starts False, which matters because the
        ''' constructor's Url assignment runs that setter before this flag is decided.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Order matters: the endpoint is assigned first so the local check below tests the
        ''' configured address, not the base class's initial one.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This goes through the shadowed Url setter, not straight to the base, so with the
            ' flag still False the setter compares the base's prior address against the configured
            ' one before storing it. The address comes from application settings, so the endpoint
            ' can change through configuration.
            Me.Url = My.MySettings.Default.Autocat_ACWepSuppAll_ACWeb1
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment runs the shadowed setter, which sets the flag True; the next
                ' line puts it back to False so a later move to a non-local Url can still clear
                ' the default. Swapping the two lines would leave the flag True and default
                ' credentials stuck on.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting address counts as an explicit choice, so the Url setter
                ' never changes credentials for this instance, and the base credential value is
                ' left as it was.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than Overrides, so the credential logic runs only when the call is made
        ''' through an ACWeb1-typed reference; code holding the object as SoapHttpClientProtocol
        ''' sets the base Url directly and skips it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old address was local, credentials were
                ' never set explicitly, and the new address is not local. Example: an instance
                ' started on a local address has default credentials on and the flag False.
                ' Assigning a non-local address turns them off. Assigning another local address,
                ' or a non-local one after the caller set UseDefaultCredentials, leaves them
                ' unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written to MyBase so the flag stays False; going through
                    ' Me.UseDefaultCredentials would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The old address must be read before this line replaces it, since the check above
                ' compares old against new. Moving back to a local address later does not turn
                ' default credentials on again; only the constructor does that.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that each assignment through this class is remembered as the caller's own
        ''' choice, even one that repeats the current value.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set unconditionally after the base assignment, so once code outside the
                ' constructor sets this property, the Url setter stops adjusting credentials for
                ' the life of the instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers must match ACDelPGUserCompletedEventHandler; as with any Visual Basic event,
        ''' only code in this class can raise it with RaiseEvent.
        ''' </summary>
        Public Event ACDelPGUserCompleted As ACDelPGUserCompletedEventHandler
        
        ''' <summary>
        ''' Same arrangement as the event above, pairing by name with the
        ''' ACGetPGUserOperationCompleted field.
        ''' </summary>
        Public Event ACGetPGUserCompleted As ACGetPGUserCompletedEventHandler
        
    End Class
    
End Namespace
