Imports System.Reflection
Imports Dalnoren

''' <summary>
''' frmMain's point-of-sale link, queries, MOT history, information screens, backup server, price
''' files and quit, each run through the main window as the program starts it (its default
''' instance, which the other screens reach), signed in as demo against the stand-in catalogue
''' server, with the till stand-in (stubs/PosLink) behind the link.
''' </summary>
<Collection("CatalogueServer")>
Public Class FrmMainPosTests
    Implements IDisposable
    Private ReadOnly Server As CatalogueServerFixture
    Private ReadOnly Boxes As New List(Of String)
    ''' <summary>What a form does when it shows, by form name: run once, then dropped.</summary>
    Private ReadOnly OnShow As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly Watch As New Timer With {.Interval = 100}
    Private ReadOnly Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "autocat-pos-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Garrevex As String = IO.Path.Combine(Work, "C:", "garrevex")
    Private ReadOnly Before As String = Environment.CurrentDirectory
    ''' <summary>The answer given to a message box that asks (Yes/No), by its caption and text.</summary>
    Private Answer As Func(Of String, DialogResult) = Function(box) DialogResult.Yes
    Private Main As frmMain

    Public Sub New(ByVal server As CatalogueServerFixture)
        Me.Server = server
        Directory.CreateDirectory(Garrevex)
        WriteConf(Work, "UserName=demo", "Password=demo123", "vrmdemo", "vrmpass", "VrmPath=C:\garrevex\")
        Environment.CurrentDirectory = Work
        AddHandler Watch.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.GetType.Name = "MessageBoxForm" Then
                                           Dim box As String = BoxText(f)
                                           Boxes.Add(box)
                                           f.DialogResult = If(f.Controls.OfType(Of Button).Count > 1, Answer(box), DialogResult.OK)
                                           f.Close()
                                       ElseIf f.Visible AndAlso OnShow.ContainsKey(f.Name) Then
                                           Dim act As Action(Of Form) = OnShow(f.Name)
                                           OnShow.Remove(f.Name)
                                           ' Run from the form's queue, not inside this tick, so that the
                                           ' watch goes on answering the boxes and forms it opens.
                                           f.BeginInvoke(act, f)
                                       End If
                                   Next
                               End Sub
        Watch.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Dispose()
        If Main IsNot Nothing AndAlso Not Main.IsDisposed Then Main.Dispose()
        Environment.CurrentDirectory = Before
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>Starts the main window with these files in the program folder (the marker files).</summary>
    Private Sub Start(ParamArray files() As String)
        For Each f As String In files
            File.WriteAllText(IO.Path.Combine(Garrevex, f), "")
        Next
        ' A new program starts with none of these set.
        Globals.UseArnC = False
        Globals.UseQuickCo = False
        Globals.UsePriceFA = False
        Globals.RunBackupURL = False
        Globals.Branch = String.Empty
        Globals.StartUp()
        Main = My.MyProject.Forms.frmMain
        Main.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>A key pressed on a control, as the keyboard raises it.</summary>
    Private Shared Sub Press(ByVal target As Control, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New KeyEventArgs(key)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Types a registration and presses Enter, then picks the shortcut for its parts, and arrows to
    ''' the line of the part when one is named.
    ''' </summary>
    Private Sub LookUp(ByVal reg As String, ByVal shortcut As String, Optional ByVal part As String = "")
        Main.cmbVrm.Text = reg
        Press(Main.cmbVrm, Keys.Enter)
        If shortcut <> "" Then Main.tlpShortcuts.Controls.OfType(Of Button).First(Function(b) b.Text = shortcut).PerformClick()
        Application.DoEvents()
        If part = "" Then Exit Sub
        Dim parts = Main.flxCatParts
        parts.Row = Enumerable.Range(parts.Rows.Fixed, parts.Rows.Count - parts.Rows.Fixed).First(Function(r) CStr(parts.Rows(r)("Part Number")) = part)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(parts, {New KeyEventArgs(Keys.Down)})
        Application.DoEvents()
    End Sub

    ''' <summary>The till's journal lines written since the mark.</summary>
    Private Shared Function Till(ByVal mark As Integer) As List(Of String)
        Dim journal As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PosLink.journal.txt")
        Return If(File.Exists(journal), File.ReadAllLines(journal).Skip(mark).ToList, New List(Of String))
    End Function

    ''' <summary>A click on a control, as the mouse raises it (whether or not the layout shows it).</summary>
    Private Shared Sub Click(ByVal target As Control, Optional ByVal button As MouseButtons = MouseButtons.None)
        If button = MouseButtons.None Then
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
        Else
            GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New MouseEventArgs(button, 1, 1, 1, 0)})
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>The lines of a GetCustDatQ reply of the account.</summary>
    Private Function ServerLines(ByVal v As Integer) As List(Of String)
        Dim doc As New Xml.XmlDocument
        Globals.GetRemoteXML(Server.Url & "/acweb/acweb.asmx/GetCustDatQ?UserName=demo&Password=" & Enc.Encr("demo123", False) & "&MAMc=DEMO01&V=" & v, doc)
        Return doc.GetElementsByTagName("AC").Cast(Of Xml.XmlNode).Select(Function(n) n.InnerText).ToList
    End Function

    ''' <summary>The rows of a grid from its first data row, each cell text joined by "|".</summary>
    Private Shared Function Rows(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid) As List(Of String)
        Return Enumerable.Range(grid.Rows.Fixed, Math.Max(0, grid.Rows.Count - grid.Rows.Fixed)).Select(Function(r) String.Join("|", Enumerable.Range(0, grid.Cols.Count).Select(Function(c) CStr(grid(r, c))))).ToList
    End Function

    <Fact>
    Public Sub PosLinkIncludesStocksAndListsTheParts()
        Start("fps.csv")
        LookUp("AB12CDE", "Pads", "P24061")
        Dim ap = Main.flxAutoPartDets
        ' The till's own line for the part, at the customer's price (Cust1 = RETAIL on the till).
        Assert.Equal("P24061", ap.Rows(1)("Part Number"))
        Assert.Equal("34.20", ap.Rows(1)("Cust1"))
        Dim mark As Integer = Till(0).Count
        Press(Main, Keys.F11)
        Assert.Equal("SOLD", ap.Rows(1)("Qty"))
        Assert.Contains(Till(mark), Function(l) l.Contains("PassPartToPOS P24061~1~AB12CDE"))
        Dim listed As New List(Of String)
        OnShow("frmEstimate") = Sub(f)
                                    listed.AddRange(Rows(CType(f, frmEstimate).tdbAPartInfo))
                                    Press(f, Keys.Escape)
                                End Sub
        Press(Main, Keys.F8)
        Assert.Equal({"P24061|Brembo front pad set|1|34.2|34.2"}, listed.Select(Function(r) String.Join("|", r.Split("|"c).Take(5))))
        Press(Main, Keys.F9)
        Assert.Contains(Till(mark), Function(l) l.Contains("ShowB214 P24061"))
        ' Refresh resets the parts' filters (every column's, the unnamed fixed one too).
        Press(Main, Keys.F10)
        Assert.DoesNotContain(Boxes, Function(b) b.Contains("Error"))
    End Sub

    <Fact>
    Public Sub IncludeSendsABackOrderAndRefusesAQuantityThatIsNoNumber()
        Start("fps.csv")
        LookUp("AB12CDE", "Pads", "P24061")
        Dim ap = Main.flxAutoPartDets
        Dim mark As Integer = Till(0).Count
        ap.Rows(1)("Qty") = "lots"
        Press(Main, Keys.F11)
        Assert.Contains(Boxes, Function(b) b.Contains("Invalid Entry"))
        Assert.DoesNotContain(Till(mark), Function(l) l.Contains("PassPartToPOS"))
        ' Six are free on the till: seven go as a back order.
        ap.Rows(1)("Qty") = "7"
        Press(Main, Keys.F11)
        Assert.Contains(Till(mark), Function(l) l.Contains("B101FreeChk  | P24061 | 7 | 2"))
        Assert.Contains(Till(mark), Function(l) l.Contains("PassPartToPOS P24061~7B~AB12CDE"))
        ' The cross-reference screen refuses it too, and its line can then still be included.
        Main.btnXRef.PerformClick()
        Dim xref = Application.OpenForms.OfType(Of frmBuyersXref).First
        xref.flxAutoPartDets.Rows(1)("Qty") = "lots"
        xref.cmdInclude.PerformClick()
        Assert.Equal("", xref.flxAutoPartDets.Rows(1)("Qty"))
        xref.cmdInclude.PerformClick()
        Assert.Equal("SOLD", xref.flxAutoPartDets.Rows(1)("Qty"))
        Assert.Single(Till(mark), Function(l) l.Contains("PassPartToPOS 2355101~1B~AB12CDE"))
        xref.Dispose()
    End Sub

    <Fact>
    Public Sub DataQueryGoesToTheServerAndTheAnswersShow()
        Start()
        LookUp("AB12CDE", "Pads")
        Dim before As Integer = ServerLines(0).Count
        OnShow("frmQuerySel") = Sub(f)
                                    CType(f, frmQuerySel).rbData.Checked = True
                                    CType(f, frmQuerySel).btnOk.PerformClick()
                                End Sub
        OnShow("frmDataQry") = Sub(f)
                                   Dim q = CType(f, frmDataQry)
                                   q.txtCConn.Text = "Jo Bloggs"
                                   q.txtCCno.Text = "01234 567890"
                                   q.btnNext.PerformClick()
                                   q.cmbQuery.SelectedItem = "Incorrect Part number"
                                   q.cmbSupplier.SelectedItem = "BREMBO"
                                   ' Without text nothing is sent.
                                   q.cmdSend.PerformClick()
                                   q.txtDataLog.Text = "P24061 does not fit the estate"
                                   q.cmdSend.PerformClick()
                                   q.cmdQuit.PerformClick()
                               End Sub
        Click(Main.btnVRM)
        Assert.Contains(Boxes, Function(b) b.Contains("Please enter information in the query text box"))
        Assert.Contains(Boxes, Function(b) b.Contains("Your data query will be dealt with"))
        Dim sent = ServerLines(0)
        Assert.Equal(before + 1, sent.Count)
        Assert.Contains(sent, Function(l) l.Contains("Incorrect Part number: P24061 does not fit the estate") AndAlso l.Contains("BREMBO"))
        ' The answers: data queries on the left button, registration queries on the right.
        Dim answered As New List(Of String)
        OnShow("frmDataQueryRpt") = Sub(f)
                                        answered.AddRange(Rows(CType(f, frmDataQueryRpt).grdPref))
                                        f.Close()
                                    End Sub
        Click(Main.picMail, MouseButtons.Left)
        Assert.Contains(answered, Function(r) r.Contains("Pad P24061 Also Fits The Estate") AndAlso r.Contains("Application Added"))
        Dim vrmAnswers As Form = Nothing
        OnShow("frmVRMQueryRpt") = Sub(f)
                                       vrmAnswers = f
                                       f.Close()
                                   End Sub
        Click(Main.picMail, MouseButtons.Right)
        Assert.NotNull(vrmAnswers)
    End Sub

    <Fact>
    Public Sub MotHistoryShowsTheRegistrationsTests()
        Start()
        LookUp("AB12CDE", "")
        Dim shown As String = Nothing
        OnShow("frmMOTHistory") = Sub(f)
                                      Dim m = CType(f, frmMOTHistory)
                                      shown = m.lblReg.Text & "|" & m.lblMakeModel.Text & "|" & m.cbMotTestDate.Items.Count
                                      m.cmdQuit.PerformClick()
                                  End Sub
        Click(Main.btnMOT)
        Assert.Equal("AB12CDE|FORD FOCUS ZETEC (MK2)|3", shown)
    End Sub

    <Fact>
    Public Sub InformationScreensOpenFromTheMainWindow()
        Start()
        LookUp("AB12CDE", "Pads")
        Dim shown As New List(Of String)
        OnShow("frmWhatsNew") = Sub(f)
                                    shown.Add(CType(f, frmWhatsNew).lblCustAc1.Text)
                                    f.Close()
                                End Sub
        Press(Main, Keys.F12)
        ' The supplier web sites of the parts on the screen.
        Click(Main.btnWebSites)
        Dim sites As frmWebSites = Application.OpenForms.OfType(Of frmWebSites).Single
        Assert.Contains(sites.lstWS.Items.Cast(Of String), Function(i) i.Contains("https://www.brembo.example") AndAlso i.Contains("(BREMBO)"))
        ' A site opens in the browser window (the root of the site, on the stand-in a plain page).
        OnShow("frmWebBrowser") = Sub(f)
                                      Dim browser = CType(f, frmWebBrowser).WebBrowser1
                                      WaitFor(Function() browser.ReadyState = WebBrowserReadyState.Complete)
                                      shown.Add(browser.Document.Title)
                                      f.Close()
                                  End Sub
        sites.lstWS.SelectedIndex = sites.lstWS.Items.Cast(Of String).ToList.FindIndex(Function(i) i.Contains("(BREMBO)"))
        Raise(sites.lstWS, "OnDoubleClick", EventArgs.Empty)
        sites.Close()
        ' The quick guide and the news line open in the browser window.
        OnShow("frmWebBrowser") = Sub(f)
                                      shown.Add(CType(f, frmWebBrowser).Url)
                                      f.Close()
                                  End Sub
        Click(Main.btnQuickGuide)
        Assert.True(Main.lblRSS.Text.Contains("Spark plug applications for 2024 models added") OrElse Main.lblRSS.Text.Contains("Catalogue servers down"), Main.lblRSS.Text)
        ' The news line opens the news page, made from the server's news items.
        OnShow("frmWebBrowser") = Sub(f)
                                      Dim browser = CType(f, frmWebBrowser).WebBrowser1
                                      WaitFor(Function() browser.ReadyState = WebBrowserReadyState.Complete)
                                      shown.Add(CType(f, frmWebBrowser).Url & "|" & browser.Document.Title & "|" & browser.DocumentText.Contains("Spark plug applications for 2024 models added"))
                                      f.Close()
                                  End Sub
        Click(Main.lblRSS)
        ' What was bought before for the vehicle's mark series.
        OnShow("frmHistory") = Sub(f)
                                   shown.Add(f.Text)
                                   f.Close()
                               End Sub
        Click(Main.FlashyButton1)
        Assert.Equal("DEMO01", shown(0))
        Assert.Equal("Web site", shown(1))
        Assert.EndsWith("v91walkthrough/index91.html", shown(2))
        Assert.EndsWith("v9rss/index.html|News|True", shown(3))
        Assert.Equal("History - Mk2", shown(4))
    End Sub

    <Fact>
    Public Sub StartsOnTheBackupServerAndReturnsToThePrimary()
        ' The primary (the CatalogueServer setting) is an address where nothing answers yet; the
        ' backup that the last quit saved is the test server.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        File.WriteAllText(IO.Path.Combine(Garrevex, "bckurl.dl"), Server.Url & "/ACWebBackup/acweb.asmx/")
        Dim configured As Object = My.Settings("CatalogueServer")
        Dim primary As Process = Nothing
        My.Settings("CatalogueServer") = "http://127.0.0.1:" & port
        Try
            Start()
            Assert.True(Globals.RunBackupURL)
            Assert.Contains("USING BACKUP SERVER", Main.Text)
            Assert.False(Main.btnTiles.Enabled OrElse Main.btnVRM.Enabled OrElse Main.picMail.Enabled)
            Assert.True(Main.Timer4.Enabled)
            ' The check finds the primary still down and stays on the backup.
            Globals.CheckPriInterval = 0
            Dim tick As MethodInfo = GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance)
            tick.Invoke(Main.Timer4, {EventArgs.Empty})
            Assert.True(Globals.RunBackupURL)
            ' The primary answers again.
            Dim folder As String = IO.Path.GetDirectoryName(New Uri(GetType(FrmMainPosTests).Assembly.CodeBase).LocalPath)
            primary = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(folder, "CatalogueServer.exe") & """ " & port & " --parent=" & Process.GetCurrentProcess.Id) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim until As Date = Now.AddSeconds(30)
            Do Until Globals.GetRemoteXML("http://127.0.0.1:" & port & "/acweb/acweb.asmx/GetRSSFeeds?UserName=demo&PassWord=x") OrElse Now > until
                Threading.Thread.Sleep(200)
            Loop
            tick.Invoke(Main.Timer4, {EventArgs.Empty})
            Assert.False(Globals.RunBackupURL)
            Assert.DoesNotContain("BACKUP", Main.Text)
            Assert.True(Main.btnTiles.Enabled AndAlso Main.btnVRM.Enabled AndAlso Main.picMail.Enabled)
        Finally
            If primary IsNot Nothing Then
                primary.Kill()
                primary.WaitForExit()
            End If
            My.Settings("CatalogueServer") = configured
            Globals.RunBackupURL = False
        End Try
    End Sub

    <Fact>
    Public Sub ArnCStockFileIsDownloadedUnpackedAndShown()
        ' An ArnC account's stock file (arc.dl) from an earlier day: a new one is downloaded at the
        ' start and upfile.exe unpacks it beside the program.
        Dim arc As String = IO.Path.Combine(Garrevex, "arc.dl")
        File.WriteAllText(arc, "P24061^33.00^1^Brembo front pad set^24.00^BREMBO^Glasgow^A12" & vbCrLf)
        Start()
        Assert.True(Globals.UseArnC)
        Dim until As Date = Now.AddSeconds(30)
        Do Until File.ReadAllText(arc).Contains("Dundee") OrElse Now > until
            Threading.Thread.Sleep(200)
        Loop
        Assert.Contains("P24058^29.90^4^Brembo rear pad set", File.ReadAllText(arc))
        LookUp("AB12CDE", "Pads", "P24061")
        Dim line As String = Rows(Main.flxAutoPartDets)(0)
        Assert.StartsWith("|P24061|Brembo front pad set|", line)
        Assert.Contains("|Glasgow|A12|", line)
        ' The first start, with an empty arc.dl (the marker alone): the start waits for the feed
        ' and shows its lines.
        Main.Dispose()
        File.WriteAllText(arc, "")
        File.Delete(IO.Path.Combine(Garrevex, "ARCLL.dl"))
        Dim requests As Integer = Server.Log.Length
        Start()
        Assert.True(Main.Enabled)
        Assert.DoesNotContain("PLEASE WAIT", Main.Text)
        LookUp("AB12CDE", "Pads", "P24061")
        Assert.Contains(Rows(Main.flxAutoPartDets), Function(l) l.StartsWith("|P24061|Brembo front pad set|") AndAlso l.Contains("|Dundee|B03|"))
        ' Its download uses the upfile.exe that the first start left beside the program.
        Assert.DoesNotContain("upfile.exe", Server.Log.Substring(requests))
        ' Today's file, whose last line is the part's second branch: both branches are listed.
        Main.Dispose()
        File.WriteAllText(arc, "P24061^33.00^1^Brembo front pad set^24.00^BREMBO^Glasgow^A12" & vbCrLf & "P24061^33.00^2^Brembo front pad set^24.00^BREMBO^Dundee^B03" & vbCrLf)
        Start()
        LookUp("AB12CDE", "Pads", "P24061")
        Assert.Equal(2, Rows(Main.flxAutoPartDets).Where(Function(l) l.StartsWith("|P24061|")).Count)
    End Sub

    <Fact>
    Public Sub PriceFileGivesThePricesOfThePartsShown()
        File.WriteAllText(IO.Path.Combine(Garrevex, "sapf.dl"), "")
        Directory.CreateDirectory(IO.Path.Combine(Garrevex, "pricefiles"))
        File.WriteAllText(IO.Path.Combine(Garrevex, "pricefiles", "brembo.dl"), "P24061^Brembo front pad set^30.00^22.50^5" & vbCrLf)
        Start()
        LookUp("AB12CDE", "Pads", "P24061")
        Assert.StartsWith("P24061|Brembo front pad set|22.50|30.00|5", Rows(Main.flxAutoPartDets)(0))
    End Sub

    <Fact>
    Public Sub QuitAsksSavesTheWindowAndOffersTheUpdate()
        Start()
        Dim ini As String = IO.Path.Combine(Application.StartupPath, "DataFiles", Globals.Pcn & ".ini")
        If File.Exists(ini) Then File.Delete(ini)
        ' No keeps the window open.
        Answer = Function(box) DialogResult.No
        Press(Main, Keys.Escape)
        Assert.Contains(Boxes, Function(b) b.Contains("Are you sure you want to quit Autocat"))
        Assert.True(Main.Visible)
        ' Yes quits: the window's place is kept for the next start, the newer version that the server
        ' offers is taken, the updater in the program folder (here a script that notes its arguments)
        ' starts with the zip's address, and the program's message loop ends, as a quit without an
        ' update ends it. The updater that the program fetches lands beside the test host (its
        ' start-up folder) and is removed there.
        Dim fetched = {"V8UPGN.exe", "Components.dll"}.Select(Function(f) IO.Path.Combine(Application.StartupPath, f)).Where(Function(f) Not File.Exists(f)).ToList
        File.WriteAllText(IO.Path.Combine(Garrevex, "V8UPGN.exe"), "#!/bin/sh" & vbLf & "echo ""$@"" > updater.txt" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & IO.Path.Combine(Garrevex, "V8UPGN.exe")).WaitForExit()
        Answer = Function(box) DialogResult.Yes
        Dim stuck As Boolean = False
        Dim running As New ApplicationContext(Main)
        Using limit As New Timer With {.Interval = 20000}
            AddHandler limit.Tick, Sub()
                                       stuck = True
                                       ' Mono posts the end of the loop to the main form's window, which is gone.
                                       running.MainForm = Nothing
                                       Application.ExitThread()
                                   End Sub
            limit.Start()
            ' The key as the keyboard raises it, from inside the loop (Press's DoEvents would take the loop's quit message).
            Main.BeginInvoke(Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {New KeyEventArgs(Keys.Escape)}))
            Try
                Application.Run(running)
            Finally
                fetched.Where(AddressOf File.Exists).ToList.ForEach(AddressOf File.Delete)
            End Try
        End Using
        Assert.False(stuck)
        Assert.False(Main.Visible)
        Assert.Contains("[ScreenDetails]", File.ReadAllText(ini))
        Assert.Contains(Boxes, Function(b) b.Contains("Do you want to Download the latest version"))
        Dim started As String = IO.Path.Combine(Work, "updater.txt")
        Dim until As Date = Date.Now.AddSeconds(10)
        Do Until File.Exists(started) AndAlso File.ReadAllText(started).Contains(".zip") OrElse Date.Now > until
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal(Server.Url & "/download/acatV8/acatV8.zip", File.ReadAllText(started).Trim())
    End Sub

    <Fact>
    Public Sub ReturnToPosAndFpsHandTheVehicleAndPartToTheTill()
        ' The account's parameters (params.txt) have the vehicle passed to the till.
        File.WriteAllLines(IO.Path.Combine(Garrevex, "params.txt"), {Enc.Encr("QJI=True", True)})
        Start("fps.csv")
        LookUp("AB12CDE", "Pads", "P24061")
        Dim mark As Integer = Till(0).Count
        Click(Main.btnPOS)
        Assert.Contains(Till(mark), Function(l) l.Contains("PassVehicle ") AndAlso l.Contains("~FORD~FOCUS~"))
        Click(Main.cmdFPS)
        Assert.Contains(Till(mark), Function(l) l.Contains("PassPartToPOS P24061~1~Brembo front pad set~"))
    End Sub

    <Fact>
    Public Sub FpsAccountLooksUpIncludesAndPostsThroughThePartSystem()
        ' The FPS account FPST2 (user fps); with no fpsurlv8.txt the code's own system id asks the part system.
        WriteConf(Work, "UserName=fps", "Password=fps123", "vrmfps", "vrmpass")
        Start("fps.csv")
        LookUp("AB12CDE", "Pads", "P24061")
        Dim ap = Main.flxAutoPartDets
        Assert.Equal("FPS-BP24061|BREMBO|1|Brembo front pad set|34.20", String.Join("|", {"Part Number", "Description", "Qty", "Free", "Cust1"}.Select(Function(c) ap.Rows(1)(c))))
        Assert.Equal("C1001 - Demo Garage Ltd", Main.lblCustAccount.Text)
        Press(Main, Keys.F11)
        Assert.Equal("SOLD", ap.Rows(1)("Qty"))
        Assert.Equal("AB12CDE,FORD,FOCUS", String.Join(",", CStr(Globals.FPSIncluded.Rows(0)("OtherInfo")).Split(","c).Take(3)))
        OnShow("frmEstimate") = Sub(f) CType(f, frmEstimate).cmdECPPost.PerformClick()
        Press(Main, Keys.F8)
        Assert.Contains(Boxes, Function(b) b.Contains("Parts Post Complete"))
        Assert.Equal(0, Globals.FPSIncluded.Rows.Count)
    End Sub

    <Fact>
    Public Sub VrmQueryGoesToTheServerUnderTheAccount()
        Start()
        LookUp("AB12CDE", "")
        Dim before As Integer = ServerLines(2).Count
        OnShow("frmQuerySel") = Sub(f)
                                    CType(f, frmQuerySel).rbVRM.Checked = True
                                    CType(f, frmQuerySel).btnOk.PerformClick()
                                End Sub
        Dim account As String = Nothing
        OnShow("frmVRMQry") = Sub(f)
                                  Dim q = CType(f, frmVRMQry)
                                  account = q.lblCustId.Text
                                  q.txtCConn.Text = "Jo Bloggs"
                                  q.txtCCno.Text = "01234 567890"
                                  q.btnNext.PerformClick()
                                  q.chkVRM3.Checked = True
                                  q.txtDataLog.Text = "Engine size shows 1.6, the car is a 1.8"
                                  q.cmdSend.PerformClick()
                                  q.cmdQuit.PerformClick()
                              End Sub
        Click(Main.btnVRM)
        Assert.Equal("DEMO01", account)
        Assert.Contains(Boxes, Function(b) b.Contains("Your VRM query will be dealt with"))
        Dim sent = ServerLines(2)
        Assert.Equal(before + 1, sent.Count)
        Assert.Contains(sent, Function(l) l.StartsWith("AB12CDE^") AndAlso l.Contains("Engine size shows 1.6, the car is a 1.8"))
    End Sub

    <Fact>
    Public Sub IncludedListIsPostedAsAnEmailOrder()
        ' An ArnC account with today's stock file: its included list is posted as an e-mailed order.
        File.WriteAllText(IO.Path.Combine(Garrevex, "arc.dl"), "P24061^34.20^6^Brembo front pad set^25.65^BREMBO^Glasgow^A12" & vbCrLf)
        File.WriteAllText(IO.Path.Combine(Garrevex, "ARCLL.dl"), "")
        Start()
        LookUp("AB12CDE", "Pads", "P24061")
        Press(Main, Keys.F11)
        Assert.Equal(1, Main.ACDATASET.Tables("Included").Rows.Count)
        OnShow("frmEstimate") = Sub(f)
                                    CType(f, frmEstimate).cmdECPPost.PerformClick()
                                    Press(f, Keys.Escape)
                                End Sub
        OnShow("frmEmail") = Sub(f)
                                 Dim m = CType(f, frmEmail)
                                 m.txtFrom.Text = "counter@demo.example"
                                 m.cmbTo.SelectedIndex = 0
                                 m.txtOrder.Text = "SO1234"
                                 m.txtBranch.Text = "Glasgow"
                                 m.txtReqd.Text = "Tomorrow"
                                 m.cmdSend.PerformClick()
                                 m.cmdClose.PerformClick()
                             End Sub
        Press(Main, Keys.F8)
        Assert.Contains(Boxes, Function(b) b.Contains("The email has been sent."))
        Assert.Equal(0, Main.ACDATASET.Tables("Included").Rows.Count)
    End Sub
End Class
