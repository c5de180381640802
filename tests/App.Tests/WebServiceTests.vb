Imports System.Configuration
Imports System.Drawing
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml
Imports Dalnoren

''' <summary>
''' The program's calls to the catalogue server (GetRemoteXML, DownloadFile, the web service proxies and
''' PostWS), with the production addresses the program names, against the stand-in server that the
''' settings in App.config point them at.
''' </summary>
<Collection("CatalogueServer")>
Public Class WebServiceTests
    Private Const MainUrl As String = "https://www.partscatalogue.example/ACWeb/acweb.asmx/"
    Private ReadOnly Password As String = Enc.Encr("demo123", False)

    Public Sub New(ByVal server As CatalogueServerFixture)
    End Sub

    <Fact>
    Public Sub GetRemoteXMLReadsTheSignInReply()
        Dim url As String = MainUrl & "GetLoginDEC?UName=demo^TESTPC1&pword=" & Password
        Dim doc As XmlDocument = Nothing
        Dim err As String = "unset"
        Assert.True(GetRemoteXML(url, doc, err, 0))
        Assert.Equal(String.Empty, err)
        Assert.Equal("DEMO01", doc.GetElementsByTagName("SybemexCode")(0).InnerText)
        ' The address comes back holding the reply text, which clsVRM and frmFitTimes read.
        Assert.Contains("<SybemexCode>DEMO01</SybemexCode>", url)
    End Sub

    <Fact>
    Public Sub GetRemoteXMLFailsWithoutAnXmlReply()
        ' No server: False, an empty reply (clsVRM's "Unable to connect") and the reason for LoginERR.
        Dim url As String = MainUrl & "GetLoginDEC?UName=demo^TESTPC1&pword=" & Password
        Dim doc As New XmlDocument
        Dim err As String = String.Empty
        WithoutServer(Sub() Assert.False(GetRemoteXML(url, doc, err, 5)))
        Assert.Equal(String.Empty, url)
        Assert.NotEqual(String.Empty, err)
        ' A reply that is not XML: False with the parse error, the text still handed back.
        url = "https://downloads.example/download/acatV8/acatV8/version.txt"
        err = String.Empty
        Assert.False(GetRemoteXML(url, doc, err, 0))
        Assert.NotEqual(String.Empty, url)
        Assert.NotEqual(String.Empty, err)
    End Sub

    <Fact>
    Public Sub DownloadFileSavesAPictureOrLeavesNoFile()
        Dim saved As String = IO.Path.Combine(IO.Path.GetTempPath(), "ws-" & Guid.NewGuid.ToString("N"))
        Dim picture As String = "https://www.partscatalogue.example/ACWeb/images/p24061.png"
        Assert.True(DownloadFile(picture, saved, True))
        Image.FromFile(saved).Dispose()
        WithoutServer(Sub()
                          Assert.False(DownloadFile(picture, saved, True))
                          Assert.False(File.Exists(saved))
                          Assert.ThrowsAny(Of WebException)(Function() DownloadFile(picture, saved, False))
                      End Sub)
    End Sub

    <Fact>
    Public Sub TheProgramsProxiesAnswerFromTheServer()
        CreateWebServices()
        Assert.Equal("DEMO01,TEST01", ACwebPrimaryAllServices.LoadParam("demo", Password, "VRMMamcodes"))
        Assert.Equal("20240101", AcwebBackupAllServices.LoadParam("demo", Password, "FieldSplitUpdate"))
        Assert.Equal("Width", ACWebSuppAllServices.GetCustDatQ("USERNAME_PLACEHOLDER", "PASSWORD_PLACEHOLDER", "DEMOREL", "257").Tables(0).Rows(0)("FieldName"))
        Assert.Equal("Width", V8BackupTestService.GetFieldSplitting("demo", Password).Tables(0).Rows(0)("FieldName"))
        Assert.Contains("2355101", ACwebV8DataRev1.GetCref("demo", Password, "P24061").GetXml)
        Assert.Contains("2355101", AcwebBackupV8AllServiceRev1.GetCref("demo", Password, "P24061").GetXml)
        Assert.Contains("New data", ACwebV8DataPrimary.GetRSSFeeds("demo", Password).GetXml)
        Assert.Contains("New data", AcwebBackupV8AllServices.GetRSSFeeds("demo", Password).GetXml)
        Assert.Contains("AB12CDE", MotServices.GetMotHistory("AB12CDE"))
        Assert.NotEmpty(ACWebSuppV8AllServices.GetConsumableButtons("WORKSHOP SUPPLIES").Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub PostWSStoresANoteThatGetNoteReadsBack()
        Dim note As String = "Fit with new clips " & Guid.NewGuid.ToString("N")
        Dim envelope As String = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"">" &
            "<soap:Body><CreateNote xmlns=""https://www.partnotes.example/services/ACWeb/""><prfs><Man>FORD^</Man><Model>FOCUS</Model><Smod></Smod><Yr>0</Yr><Es>0</Es>" &
            "<Com>" & note & "^JB</Com><V>1</V><Sec>BRP1</Sec><Part>P24061</Part><Mc>DEMO01</Mc><Nv>PADS-BR</Nv></prfs></CreateNote></soap:Body></soap:Envelope>"
        Dim head(3, 1) As String
        head(0, 0) = "Host" : head(0, 1) = "www.partnotes.example"
        head(1, 0) = "Content-Type" : head(1, 1) = "text/xml; charset=utf-8"
        head(3, 0) = "SOAPAction" : head(3, 1) = "https://www.partnotes.example/services/ACWeb/CreateNote"
        Dim response As String = String.Empty
        Assert.True(PostWS(envelope, head, "https://www.partnotes.example/ACWeb/acweb.asmx", "POST", response))
        Assert.Contains("<CreateNoteResponse", response)
        Dim url As String = MainUrl & "GetNote?Mc=DEMO01&V=&St=-1&Pg="
        Assert.True(GetRemoteXML(url))
        Assert.Contains(note, url)
    End Sub
End Class

''' <summary>
''' The program's settings (My.Settings) from the tests' App.config. Mono's settings provider reads the
''' entry program's config file, and a test host has none, so they are copied in here.
''' </summary>
Friend Module ProgramSettings
    Private Loaded As Boolean

    Public Sub Load()
        If Loaded Then Exit Sub
        Loaded = True
        Dim settings = CType(GetType(Globals).Assembly.GetType("My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        For Each setting As SettingElement In CType(ConfigurationManager.GetSection("applicationSettings/My.MySettings"), ClientSettingsSection).Settings
            settings(setting.Name) = setting.Value.ValueXml.InnerText
        Next
    End Sub

    ''' <summary>Runs action with the CatalogueServer setting pointing at a port where nothing listens.</summary>
    Public Sub WithoutServer(ByVal action As Action)
        Dim settings = CType(GetType(Globals).Assembly.GetType("My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        Dim configured As Object = settings("CatalogueServer")
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start()
        settings("CatalogueServer") = "http://127.0.0.1:" & CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        Try
            action()
        Finally
            settings("CatalogueServer") = configured
        End Try
    End Sub
End Module
