Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.2.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.partsdata.example/acv8/getpartsdatammi/getpartsdatammi.asmx")>  _
        Public ReadOnly Property Autocat_ACwebv8Data_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_ACwebv8Data_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.partsdata.example/acweb/acweb.asmx")>  _
        Public ReadOnly Property Autocat_ACwebPrimaryAll_ACWeb1() As String
            Get
                Return CType(Me("Autocat_ACwebPrimaryAll_ACWeb1"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.partsdata.example/ACWebSuppliers/acweb.asmx")>  _
        Public ReadOnly Property Autocat_ACWepSuppAll_ACWeb1() As String
            Get
                Return CType(Me("Autocat_ACWepSuppAll_ACWeb1"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://ac2.partsdata.example/acweb/acweb.asmx")>  _
        Public ReadOnly Property Autocat_V8_ACWebBackup_ACWeb1() As String
            Get
                Return CType(Me("Autocat_V8_ACWebBackup_ACWeb1"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://ac2.partsdata.example/acv8/GetPartsDataMMI/GetPartsDataMMI.asmx")>  _
        Public ReadOnly Property Autocat_AcwebBackupV8_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_AcwebBackupV8_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.partsdata.example/acv8test/getpartsdatammi/getpartsdatammi.asmx")>  _
        Public ReadOnly Property Autocat_V8WebRefTest_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_V8WebRefTest_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://172.28.254.104/DEALER809L/SYBEMEXCat")>  _
        Public ReadOnly Property Autocat_FPSWebRef_SYBEMEXCatService() As String
            Get
                Return CType(Me("Autocat_FPSWebRef_SYBEMEXCatService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.partsdata.example/ACV8rev1/GetPartsDataMMI/GetPartsDataMMI.asmx")>  _
        Public ReadOnly Property Autocat_ACWebV8Rev1Data_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_ACWebV8Rev1Data_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://ac2.partsdata.example/acv8rev1/getpartsdatammi/getpartsdatammi.asmx")>  _
        Public ReadOnly Property Autocat_AcwebBackupV8rev1_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_AcwebBackupV8rev1_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://dealer-server.example:80/DEALER809L/SYBEMEXCat")>  _
        Public ReadOnly Property Autocat_FPSWebRefRev2_SYBEMEXCatService() As String
            Get
                Return CType(Me("Autocat_FPSWebRefRev2_SYBEMEXCatService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.partsdata.example/ACWebSuppliersv8/GetPartsDataMMI.asmx")>  _
        Public ReadOnly Property Autocat_ACWebSuppV8_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_ACWebSuppV8_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://vrm2.partsdata.example/MotHistoryService/MotHistoryService.asmx")>  _
        Public ReadOnly Property Autocat_MOTService_MotHistoryService() As String
            Get
                Return CType(Me("Autocat_MOTService_MotHistoryService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.partsdata.example/ACV8rev3/GetPartsDataMMI/GetPartsDataMMI.asmx")>  _
        Public ReadOnly Property Autocat_ACV8rev3_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_ACV8rev3_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.partsdata.example/ACV8rev2/GetPartsDataMMI/GetPartsDataMMI.asmx")>  _
        Public ReadOnly Property Autocat_ACV8rev2_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_ACV8rev2_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.partsdata.example/ACWebSuppliersV8Test/GetPartsDataMMI.asmx")>  _
        Public ReadOnly Property Autocat_ACWebSuppV8Test_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_ACWebSuppV8Test_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.partsdata.example/ACV8BP/GetPartsDataMMI/GetPartsDataMMI.asmx")>  _
        Public ReadOnly Property Autocat_ACV8BP_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_ACV8BP_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://ac2.partsdata.example/V8BackupTest/GetPartsDataMMI/GetPartsDataMMI.asmx")>  _
        Public ReadOnly Property Autocat_V8BackupTest_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_V8BackupTest_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.partscatalogue.example/acv8rev4/GetPartsDataMMI/GetPartsDataMMI.asmx")>  _
        Public ReadOnly Property Autocat_ACV8rev4_SYBEMEXCatalogue() As String
            Get
                Return CType(Me("Autocat_ACV8rev4_SYBEMEXCatalogue"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://parts-server.example:80/TEST/SYBEMEXCat")>  _
        Public ReadOnly Property Autocat_FPSWebRefRev3_SYBEMEXCatService() As String
            Get
                Return CType(Me("Autocat_FPSWebRefRev3_SYBEMEXCatService"),String)
            End Get
        End Property
        
        ''' <summary>
        ''' Scheme, host and port of the catalogue server (such as http://127.0.0.1:8765). When set, every
        ''' address that GetRemoteXML, DownloadFile and PostWS call, and the base addresses, go there with
        ''' their own path and query. Empty keeps the addresses as the code names them.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public ReadOnly Property CatalogueServer() As String
            Get
                Return CType(Me("CatalogueServer"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
