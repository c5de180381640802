Imports System.Reflection
Imports Dalnoren

''' <summary>
''' The program's start through frmMain's own load path (as My.MyApplication runs it): sign-in against
''' the stand-in catalogue server with the user in conf.dat, in a working folder holding C:/garrevex.
''' </summary>
<Collection("CatalogueServer")>
Public Class StartTests
    Private ReadOnly _server As CatalogueServerFixture

    Public Sub New(ByVal server As CatalogueServerFixture)
        _server = server
    End Sub

    ''' <summary>
    ''' Lays out a working folder with C:/garrevex/conf.dat for this user (written with the program's
    ''' own Enc.Encr), starts the program's main window there and returns the message boxes shown
    ''' (caption and text); the boxes are answered as a user would close them.
    ''' </summary>
    Private Function StartAs(ByVal user As String, ByVal password As String, ByRef main As frmMain) As List(Of String)
        Dim work As String = IO.Path.Combine(IO.Path.GetTempPath(), "autocat-start-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(IO.Path.Combine(work, "C:", "garrevex"))
        WriteConf(work, "UserName=" & user, "Password=" & password, "vrmdemo", "vrmpass", "VrmPath=C:\garrevex\")
        Environment.CurrentDirectory = work
        Globals.Branch = String.Empty
        Globals.StartUp()
        Dim boxes As New List(Of String)
        Dim watch As New Timer With {.Interval = 200}
        AddHandler watch.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.GetType.Name = "MessageBoxForm" Then
                                           boxes.Add(BoxText(f))
                                           f.DialogResult = DialogResult.OK
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        watch.Start()
        main = New frmMain
        main.Show()
        Application.DoEvents()
        watch.Stop()
        Return boxes
    End Function

    <Fact>
    Public Sub SignInAcceptedOpensTheMainScreen()
        Dim main As frmMain = Nothing
        Dim boxes = StartAs("demo", "demo123", main)
        Assert.Empty(boxes.Where(Function(b) b.Contains("Unable")))
        Assert.False(main.IsDisposed)
        Assert.Equal("DEMO01", Globals.SYBEMEXCode)
        Assert.Contains("(DEMO01)", main.Text)
        ' The account's settings, its product groups and the makes came from the server.
        Assert.Equal("SETUP1", Globals.ClientPW)
        Assert.True(Globals.MasterProdList.Tables(0).Rows.Count > 0)
        Assert.Contains("Brake Pads", Globals.PrgAr.Select(Function(g) g.Split("^"c)(0)))
        Assert.Contains("FORD", Globals.ManufList, StringComparer.OrdinalIgnoreCase)
        ' The supplier preferences, found by "section^sub-product": Textar's front pads second.
        Assert.Equal("2", Globals.PrefAr2(Globals.PrefAr2.Find(0, 4, "BRP2^PADS-BR"), 1))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub WrongPasswordSaysUnableToVerifyAndCloses()
        Dim main As frmMain = Nothing
        Dim boxes = StartAs("demo", "wrong", main)
        Assert.Contains(boxes, Function(b) b.Contains("Unable to verify Username and Password"))
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub ServerStoppedSaysUnableToConnectAndCloses()
        Dim main As frmMain = Nothing
        Dim boxes As List(Of String) = Nothing
        ProgramSettings.WithoutServer(Sub() boxes = StartAs("demo", "demo123", main))
        Assert.Contains(boxes, Function(b) b.Contains("Unable to connect to SYBEMEX Servers"))
        Assert.True(main.IsDisposed)
    End Sub
End Class
