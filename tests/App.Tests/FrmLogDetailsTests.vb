Imports System.Reflection
Imports System.Xml
Imports Dalnoren

''' <summary>
''' FrmLogDetails as its callers open it, signed in as demo (account DEMO01): the catalogue query of
''' the exhaust screens (frmNewExhaustVer2) and the lost sale of frmConfig, and from the start as eps the
''' catalogue query that frmExhaust's query button opens, each filled in, sent to the stand-in catalogue
''' server and read back from it; a required entry left empty gets the form's own message and sends nothing.
''' </summary>
<Collection("CatalogueServer")>
Public Class FrmLogDetailsTests
    Implements IDisposable
    Private ReadOnly Boxes As New List(Of String)
    Private ReadOnly Watch As New Timer With {.Interval = 100}
    Private ReadOnly Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "autocat-log-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Before As String = Environment.CurrentDirectory

    Public Sub New(ByVal server As CatalogueServerFixture)
        Directory.CreateDirectory(IO.Path.Combine(Work, "C:", "garrevex"))
        Environment.CurrentDirectory = Work
        Globals.StartUp()
        Globals.Path = "C:\garrevex\"
        My.Settings("CatalogueServer") = server.Url
        Globals.MainUrl = Globals.ServerUrl("https://www.partscatalogue.example/ACWeb/acweb.asmx/")
        Globals.UserName = "demo"
        Globals.Password = "demo123"
        Globals.SYBEMEXCode = "DEMO01"
        Globals.PCname = "TESTPC1"
        ' Message boxes are answered as a user closes them; their caption and text are kept.
        AddHandler Watch.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.GetType.Name = "MessageBoxForm" Then
                                           Boxes.Add(BoxText(f))
                                           f.DialogResult = DialogResult.OK
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        Watch.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Dispose()
        Environment.CurrentDirectory = Before
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>The form with the properties its caller sets, shown and its customer details filled in.</summary>
    Private Function Open(ByVal screen As Integer?, ByVal regN As String, ByVal dataDetails As String) As FrmLogDetails
        Dim frm As New FrmLogDetails
        If screen.HasValue Then frm.xWhichScreen = screen.Value
        If regN IsNot Nothing Then frm.xRegN = regN
        frm.xUseVrm = False
        frm.xDataDetails = dataDetails
        frm.xVehDetails = "FORD^FOCUS^ZETEC^1.6^2008"
        frm.Show()
        Application.DoEvents()
        frm.txtCConn.Text = "Jo Bloggs"
        frm.txtCCno.Text = "01234 567890"
        Return frm
    End Function

    ''' <summary>GetCustDatQ lines of the account (V=0 open data queries, V=2 open VRM queries, V=36 lost sales).</summary>
    Private Function ServerLines(ByVal v As Integer) As List(Of String)
        Dim doc As New XmlDocument
        Globals.GetRemoteXML(Globals.MainUrl & "GetCustDatQ?UserName=demo&Password=" & Enc.Encr("demo123", False) & "&MAMc=DEMO01&V=" & v, doc)
        Return doc.GetElementsByTagName("AC").Cast(Of XmlNode).Select(Function(n) n.InnerText).ToList
    End Function

    <Fact>
    Public Sub ExhaustQueryReachesTheServer()
        ' frmNewExhaustVer2.cmdFback: the part line and the vehicle.
        Using frm = Open(3, Nothing, "FORD, FOCUS^^Rear silencer^EXH123*FORD^FOCUS^ZETEC^1.6^2008*EXHS-EX*EXH123*Rear silencer")
            Assert.Equal("Catalogue Data Query", frm.Text)
            frm.cmdNext.PerformClick()
            Assert.True(frm.frmQuery.Visible)
            frm.cmbQuery.SelectedItem = "Incorrect Part number"
            Assert.True(frm.cmbSupplier.Items.Count > 0)
            frm.cmbSupplier.SelectedIndex = 0
            frm.txtDataLog.Text = "Wrong silencer listed"
            frm.cmdSend.PerformClick()
            Application.DoEvents()
            Assert.Contains(Boxes, Function(b) b.Contains("Your data query will be dealt with"))
            Assert.Contains(ServerLines(0), Function(l) l.Contains("Incorrect Part number: Wrong silencer listed") AndAlso l.Contains(CStr(frm.cmbSupplier.Text)))
            ' The contact details are kept for the next query.
            Assert.Equal("Jo Bloggs^01234 567890^^", File.ReadAllLines(IO.Path.Combine("C:", "garrevex", "cdTESTPC1"))(0))
        End Using
    End Sub

    <Fact>
    Public Sub LostSaleFromConfigReachesTheServer()
        ' frmConfig.cmdLostSale: the part's fields, the vehicle and its product group.
        Using frm = Open(5, Nothing, "FORD FOCUS ZETEC 1.6^2005-2011^Front brake pads^P24061^BREMBO^45.00*FORD^FOCUS^ZETEC^1.6^2008*PADS")
            Assert.Equal("Lost Sale", frm.Text)
            frm.cmdNext.PerformClick()
            frm.cmbQuery.SelectedItem = "Lost Sale"
            Assert.True(frm.cmbLSR.Visible)
            frm.cmbSupplier.SelectedIndex = 0
            frm.cmbLSR.SelectedItem = "Price"
            frm.txtDataLog.Text = "Customer bought elsewhere"
            frm.cmdSend.PerformClick()
            Application.DoEvents()
            Assert.Contains(Boxes, Function(b) b.Contains("Lost Sale Updated."))
            Assert.Contains(ServerLines(36), Function(l) l.Contains("^Customer bought elsewhere^"))
        End Using
    End Sub

    <Fact>
    Public Sub ExhaustQueryFromTheStartReachesTheServer()
        ' From the start, signed in as eps (account EPS, whose exhaust screen shows its Query button):
        ' the silencer's exhaust screen (frmExhaust) opens the catalogue query; EPS must give its branch.
        Watch.Stop()
        Dim main = Start(conf:={"UserName=eps", "Password=eps123", "vrmeps", "vrmpass", "VrmPath=C:\garrevex\"})
        Dim started As String = Environment.CurrentDirectory
        LookUp(main, "AB12CDE")
        CType(main.tlpShortcuts.Controls.Cast(Of Control).First(Function(c) c.Text = "Exhausts"), Button).PerformClick()
        Dim seen As New List(Of String)
        WhenShown(Of frmExhaust)(Sub(x)
                                     seen.Add(x.Text & " " & x.cmdFback.Visible)
                                     WhenShown(Of FrmLogDetails)(Sub(frm)
                                                                     seen.Add(frm.Text & " " & frm.lblVrm.Text)
                                                                     frm.txtCConn.Text = "Jo Bloggs"
                                                                     frm.txtCCno.Text = "01234 567890"
                                                                     frm.cmdNext.PerformClick()
                                                                     seen.Add(frm.frmQuery.Visible & " " & MainWindow.Boxes.Last.Contains("Please enter your Branch."))
                                                                     frm.txtBranch.Text = "Leeds"
                                                                     frm.cmdNext.PerformClick()
                                                                     seen.Add(frm.frmQuery.Visible.ToString)
                                                                     frm.cmbQuery.SelectedItem = "Incorrect Part number"
                                                                     frm.cmbSupplier.SelectedIndex = 0
                                                                     frm.txtDataLog.Text = "Wrong kit listed"
                                                                     frm.cmdSend.PerformClick()
                                                                     Application.DoEvents()
                                                                 End Sub)
                                     x.cmdFback.PerformClick()
                                 End Sub, Function(x) x.GrdExh.Rows.Count > x.GrdExh.Rows.Fixed)
        Raise(main, "OnKeyDown", New KeyEventArgs(Keys.F7))
        Check()
        MainWindow.Stop()
        main.Dispose()
        Environment.CurrentDirectory = Work
        Directory.Delete(started, True)
        Assert.Equal({"Kits True", "Catalogue Data Query ", "False True", "True"}, seen)
        Assert.Contains(MainWindow.Boxes, Function(b) b.Contains("Your data query will be dealt with"))
        Dim doc As New XmlDocument
        Globals.GetRemoteXML(Globals.MainUrl & "GetCustDatQ?UserName=eps&Password=" & Enc.Encr("eps123", False) & "&MAMc=EPS&V=0", doc)
        Assert.Contains(doc.GetElementsByTagName("AC").Cast(Of XmlNode), Function(n) n.InnerText.Contains("Incorrect Part number: Wrong kit listed"))
    End Sub

    <Fact>
    Public Sub RequiredEntriesGetTheirMessageAndSendNothing()
        Dim before As Integer = ServerLines(0).Count
        Using frm = Open(3, Nothing, "FORD, FOCUS^^Rear silencer^EXH123*FORD^FOCUS^ZETEC^1.6^2008*EXHS-EX*EXH123*Rear silencer")
            frm.txtCConn.Text = String.Empty
            frm.cmdNext.PerformClick()
            Assert.Contains(Boxes, Function(b) b.Contains("Please enter a valid contact name."))
            Assert.False(frm.frmQuery.Visible)
            frm.txtCConn.Text = "Jo Bloggs"
            frm.txtCemail.Text = "jo@example.com"
            frm.cmdNext.PerformClick()
            Assert.Contains(Boxes, Function(b) b.Contains("Please confirm your e-mail address."))
            frm.txtCustc.Text = "jo@example.com"
            frm.cmdNext.PerformClick()
            ' No supplier chosen.
            frm.cmbQuery.SelectedItem = "Lost Sale"
            frm.cmdSend.PerformClick()
            Assert.Contains(Boxes, Function(b) b.Contains("Please select the Supplier you want to send this data query to"))
            ' A part not on file needs the query text.
            frm.cmbSupplier.SelectedIndex = 0
            frm.cmbLSR.SelectedItem = "Not On File"
            frm.cmdSend.PerformClick()
            Assert.Contains(Boxes, Function(b) b.Contains("Please enter valid Query text to continue."))
        End Using
        Assert.Equal(before, ServerLines(0).Count)
    End Sub
End Class
