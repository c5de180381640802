' Acts as a SOAP-over-HTTP client for the ACWeb1Soap binding: ACWeb1 extends
' SoapHttpClientProtocol, takes its endpoint from application settings, and holds one
' SendOrPostCallback field per service operation alongside public completion events. The
' constructor and the shadowed Url and UseDefaultCredentials properties share one Boolean,
' useDefaultCredentialsSetExplicitly, which decides whether a later URL change may switch default
' credentials off. The constructor must assign the URL first and settle the flag afterwards,
' because the Url setter reads that flag. A caller who sets UseDefaultCredentials through this
' class fixes that choice, and later URL changes leave it alone. Option Strict Off lets this file
' use implicit narrowing conversions and late binding.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACwebPrimaryAll
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ACWeb1Soap", [Namespace]:="https://www.partscatalogue.example/services/ACWeb/")>  _
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these fields is named after the service operation it belongs to.
        ''' SendOrPostCallback is the delegate shape taking a single Object state, the form used
        ''' when work is posted back to a SynchronizationContext.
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
        
        Private VehicleProductLookupOperationCompleted As System.Threading.SendOrPostCallback
        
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
        ''' The zFTS entries follow the same one-field-per-operation pattern, and their lowercase
        ''' prefix is kept exactly as the operation names use it.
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
        
        Private GetPartsDataLMultiPGwebCOMPV7OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLCOMPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLCOMPv7OperationCompleted As System.Threading.SendOrPostCallback
        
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
        ''' False means the current UseDefaultCredentials value was set automatically by the
        ''' constructor, for a URL that IsLocalFileSystemWebService accepted, so the Url setter may
        ''' undo it. True means that value is owned by whoever set it, and URL changes must not
        ''' touch it. The constructor also sets True when the starting URL is not accepted.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first, so the base Url and UseDefaultCredentials storage
            ' exists before this constructor reads or writes it.
            MyBase.New
            ' Assigning through Me.Url runs this class's shadowed setter, not the base one. The
            ' flag still holds its default of False here, so the setter's credential check runs
            ' against whatever base URL existed before this assignment.
            Me.Url = My.MySettings.Default.Autocat_ACwebPrimaryAll_ACWeb1
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed UseDefaultCredentials property, whose setter also
                ' sets the flag to True as a side effect.
                Me.UseDefaultCredentials = true
                ' This must come after the line above: it overwrites the True just recorded, so
                ' the credentials count as automatic and a later move to a non-local URL can turn
                ' them back off. Swapping the two lines would leave the flag True, and the Url
                ' setter would never reset credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting URL, the flag becomes True although credentials were
                ' never changed. As a result, every later Url assignment keeps
                ' UseDefaultCredentials as it is, whether the new URL is local or not.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base Url rather than overriding it. The credential logic below runs
        ''' only when the property is reached through an ACWeb1-typed reference; code holding this
        ''' object as a SoapHttpClientProtocol sets the base Url directly and skips it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when all three tests hold. For example,
                ' construct with a URL that IsLocalFileSystemWebService accepts, giving
                ' UseDefaultCredentials True and the flag False. Setting Url to an address it
                ' rejects then passes all three tests, and credentials turn False. If the caller
                ' had set UseDefaultCredentials themselves, the second test fails and their value
                ' stays. Moving from one accepted URL to another fails the third test and changes
                ' nothing.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes to MyBase rather than Me, so the flag stays False and the reset
                    ' still counts as automatic. Going through the shadowed property would instead
                    ' mark the value as caller-chosen.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is replaced last, so the test above compares the old URL, read from
                ' MyBase.Url, with the incoming value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' UseDefaultCredentials is shadowed as well, so that any assignment made through this
        ''' class can be recorded as deliberate. As with Url, a set made through a base-typed
        ''' reference bypasses the recording.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Every set counts as explicit, even one that writes the value already in place.
                ' From then on, no Url assignment will reset the credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event ACDelPGUserCompleted As ACDelPGUserCompletedEventHandler
        
        '''<remarks/>
        Public Event ACGetPGUserCompleted As ACGetPGUserCompletedEventHandler
        
    End Class
    
End Namespace
