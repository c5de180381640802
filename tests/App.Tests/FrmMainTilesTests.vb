Imports System.Reflection
Imports System.Xml
Imports Dalnoren

''' <summary>
''' frmMain's Parameters/Reports tiles (btnTiles opens frmTiles) and its consumables (btnCons),
''' signed in as demo (account DEMO01, local password SETUP1) against the stand-in catalogue server,
''' each screen opened modally as the program opens it (Module MainWindow answers the boxes).
''' </summary>
<Collection("CatalogueServer")>
Public Class FrmMainTilesTests
    Implements IDisposable

    Private ReadOnly Server As CatalogueServerFixture

    Public Sub New(ByVal server As CatalogueServerFixture)
        Me.Server = server
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MainWindow.Stop()
        ' The working folder that Start made for the test.
        Dim work As String = Environment.CurrentDirectory
        If IO.Path.GetFileName(work).StartsWith("autocat-main-") Then
            Environment.CurrentDirectory = IO.Path.GetTempPath()
            Directory.Delete(work, True)
        End If
    End Sub

    ''' <summary>
    ''' Opens Parameters/Reports, clicks the tile (giving the local password where it asks for one)
    ''' and hands the screen of type T to act while it shows; frmTiles is closed afterwards.
    ''' </summary>
    Private Shared Sub OnTile(Of T As Form)(ByVal main As frmMain, ByVal tile As Func(Of frmTiles, Control), ByVal act As Action(Of T), Optional ByVal password As String = Nothing)
        WhenShown(Of frmTiles)(Sub(tiles)
                                   WhenShown(Of T)(act)
                                   Raise(tile(tiles), "OnClick", EventArgs.Empty)
                                   If password IsNot Nothing Then
                                       tiles.txtPword.Text = password
                                       tiles.cmdOK.PerformClick()
                                   End If
                               End Sub)
        main.btnTiles.PerformClick()
        Check()
    End Sub

    ''' <summary>Answers the next InputBox of that title (a plain form with a text box and OK).</summary>
    Private Shared Sub AnswerInput(ByVal main As frmMain, ByVal title As String, ByVal text As String)
        main.BeginInvoke(Sub()
                             Dim box As Form = Nothing
                             WaitFor(Function()
                                         box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType Is GetType(Form) AndAlso f.Text = title AndAlso f.Visible)
                                         Return box IsNot Nothing
                                     End Function)
                             box.Controls.OfType(Of TextBox).First.Text = text
                             box.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                         End Sub)
    End Sub

    ''' <summary>The account's lines of a GetCustDatQ read (V=273: its product groups).</summary>
    Private Shared Function ServerLines(ByVal v As Integer) As List(Of String)
        Dim doc As New XmlDocument
        Globals.GetRemoteXML(Globals.MainUrl & "GetCustDatQ?UserName=demo&Password=" & Enc.Encr("demo123", False) & "&MAMc=DEMO01&V=" & v, doc)
        Return doc.GetElementsByTagName("AC").Cast(Of XmlNode).Select(Function(n) n.InnerText).ToList
    End Function

    ''' <summary>The first data row whose cell in that column shows the text.</summary>
    Private Shared Function RowOf(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal col As Integer, ByVal text As String) As Integer
        Return Enumerable.Range(grid.Rows.Fixed, grid.Rows.Count - grid.Rows.Fixed).First(Function(r) CStr(grid(r, col)) = text)
    End Function

    ''' <summary>What the program reported through E7000 (its error file).</summary>
    Private Shared Function Errors() As String
        Return String.Concat(Directory.GetFiles(IO.Path.Combine("C:", "garrevex"), "ACerr*").Select(Function(f) File.ReadAllText(f)))
    End Function

    ''' <summary>Notes "name:type" when the next screen of type T shows.</summary>
    Private Shared Sub Expect(Of T As Form)(ByVal opened As List(Of String), ByVal name As String)
        WhenShown(Of T)(Sub(f) opened.Add(name & ":" & f.GetType.Name))
    End Sub

    <Fact>
    Public Sub EachTileOpensItsScreenAndAWrongPasswordIsRefused()
        Dim main = Start()
        ' The performance analysis writes its pages into the installation's C:\aconline.
        Directory.CreateDirectory(IO.Path.Combine("C:", "aconline"))
        Dim tiles As New List(Of Tuple(Of String, Type, Boolean)) From {
            Tuple.Create("Tile1", GetType(frmWebBrowser), False), Tuple.Create("Tile2", GetType(FrmSecUpdateRpt), False),
            Tuple.Create("Tile3", GetType(frmWebBrowser), False), Tuple.Create("Tile5", GetType(frmPerformanceStats), False),
            Tuple.Create("Tile6", GetType(frmWebBrowser), False), Tuple.Create("Tile7", GetType(frmSuppPref), True),
            Tuple.Create("Tile8", GetType(frmParamMaintenance), True), Tuple.Create("Tile9", GetType(frmWhatsNew), False),
            Tuple.Create("Tile10", GetType(frmCatNoteMtn), True), Tuple.Create("Tile11", GetType(frmUserGroupsNew), True),
            Tuple.Create("Tile12", GetType(frmUserCatDetails), True), Tuple.Create("Tile17", GetType(FrmSecUpdate), False),
            Tuple.Create("Tile18", GetType(frmProductGroups), False), Tuple.Create("Tile19", GetType(frmShortcutsSetup), True)}
        Dim opened As New List(Of String)
        Dim refused As Boolean
        WhenShown(Of frmTiles)(Sub(t)
                                   ' A wrong local password leaves the password frame up and opens nothing.
                                   Raise(t.Tile7, "OnClick", EventArgs.Empty)
                                   t.txtPword.Text = "WRONG"
                                   t.cmdOK.PerformClick()
                                   refused = t.frmPword.Visible AndAlso Boxes.Any(Function(b) b.Contains("Invalid password"))
                                   t.cmdCancel.PerformClick()
                                   For Each tile In tiles
                                       Dim one = tile
                                       GetType(FrmMainTilesTests).GetMethod("Expect", BindingFlags.NonPublic Or BindingFlags.Static).MakeGenericMethod(one.Item2).Invoke(Nothing, {opened, one.Item1})
                                       Raise(CType(t.GetType.GetProperty(one.Item1, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(t), Control), "OnClick", EventArgs.Empty)
                                       If one.Item3 Then
                                           t.txtPword.Text = "setup1"
                                           t.cmdOK.PerformClick()
                                       End If
                                   Next
                               End Sub)
        main.btnTiles.PerformClick()
        Check()
        Assert.True(refused)
        Assert.Equal(tiles.Select(Function(x) x.Item1 & ":" & x.Item2.Name), opened)
        Assert.True(main.Enabled)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub SupplierPreferenceIsChangedAndReadBackFromTheServer()
        Dim main = Start()
        Dim prefs As New List(Of String)
        OnTile(Of frmSuppPref)(main, Function(t) t.Tile7,
                               Sub(f)
                                   f.lstProdGrp.Text = "Brake Pads"
                                   f.lstSubGrp.Text = "Front Brake Pads"
                                   f.btnDisplay.PerformClick()
                                   Dim brembo As Integer = RowOf(f.flxSuppPref, 3, "Brembo")
                                   prefs.Add(CStr(f.flxSuppPref(brembo, 4)))
                                   f.flxSuppPref.Row = brembo
                                   f.flxSuppPref.Col = 4
                                   f.flxSuppPref.StartEditing()
                                   f.flxSuppPref.Editor.Text = "3"
                                   f.btnUpdate.PerformClick()
                                   prefs.Add(CStr(f.flxSuppPref(RowOf(f.flxSuppPref, 3, "Brembo"), 4)))
                               End Sub, "SETUP1")
        Assert.Contains(Boxes, Function(b) b.Contains("Preference update complete."))
        Assert.Equal({"1", "3"}, prefs)
        ' The program's own preference list was reloaded from the server too.
        Assert.Equal("3", Globals.PrefAr2(Globals.PrefAr2.Find(0, 4, "BRP1^PADS-BR"), 1))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ParametersAreSavedToTheServer()
        Dim main = Start()
        Dim sent As String = Nothing
        Dim sites As New List(Of String)
        Dim mann As String = Nothing
        Dim siPage As Boolean
        OnTile(Of frmParamMaintenance)(main, Function(t) t.Tile8,
                                       Sub(f)
                                           Assert.True(f.fraParams.Visible)
                                           f.txtlVrm.Text = "5"
                                           f.cmdUpdate.PerformClick()
                                           f.chkShAll.Checked = Not f.chkShAll.Checked
                                           f.txtlVrm.Text = "30"
                                           sent = f.chkUpd.Checked & "^" & f.chkShAll.Checked & "^"
                                           f.cmdUpdate.PerformClick()
                                           ' F7 shows the supplier information page over the parameters.
                                           Raise(f, "OnKeyDown", New KeyEventArgs(Keys.F7))
                                           siPage = f.fraSuppField.Visible AndAlso f.cmbSI.Items.Count > 0
                                           f.cmdQuit.PerformClick()
                                           ' Supplier web sites: MANN added, BOSCH removed, saved on quit.
                                           f.cmdSuppWeb.PerformClick()
                                           f.cmbSupp.Text = "MANN"
                                           f.txtWebAdd.Text = "https://www.mann.example"
                                           f.cmdInsWeb.PerformClick()
                                           mann = CStr(f.lstWeb.Items(f.lstWeb.Items.Count - 1))
                                           f.lstWeb.SelectedIndex = f.lstWeb.FindString("BOSCH")
                                           f.cmdWebRem.PerformClick()
                                           f.cmdQuit.PerformClick()
                                           f.cmdSuppWeb.PerformClick()
                                           sites.AddRange(f.lstWeb.Items.Cast(Of String))
                                       End Sub, "SETUP1")
        Assert.Contains(Boxes, Function(b) b.Contains("The minimum number is 10"))
        Assert.Contains(Boxes, Function(b) b.Contains("Update Complete"))
        Assert.Equal(30, Globals.LVRM)
        ' The account's parameter list as the sign-in reads it back.
        Dim doc As New XmlDocument
        Globals.GetRemoteXML(Globals.MainUrl & "GetLoginDEC?UName=demo^" & Globals.Pcn & "&pword=" & Enc.Encr("demo123", False), doc)
        Assert.StartsWith(sent, doc.GetElementsByTagName("Params")(0).InnerText)
        Assert.True(siPage)
        Assert.Contains(Boxes, Function(b) b.Contains("Supplier Websites have been updated."))
        Assert.Equal(2, sites.Count)
        Assert.Contains(mann, sites)
        Assert.Equal({"BREMBO^https://www.brembo.example", "MANN^https://www.mann.example"}, ServerLines(31).OrderBy(Function(l) l))
        main.Dispose()
        ' The set-up page (the form without xScr): F2 writes conf.dat as typed, and the sign-in at
        ' the next start reads it as that user.
        WhenShown(Of frmParamMaintenance)(Sub(f)
                                              f.txtUname.Text = "apll"
                                              f.txtPword.Text = "apll123"
                                              f.txtVrmuname.Text = "vrmapll"
                                              f.txtVrmPword.Text = "vrmpass"
                                              f.txtVrmPath.Text = "C:\garrevex"
                                              Raise(f, "OnKeyDown", New KeyEventArgs(Keys.F2))
                                          End Sub)
        Dim setup As New frmParamMaintenance With {.xScr = False}
        setup.ShowDialog()
        Check()
        Assert.Contains(Boxes, Function(b) b.Contains("please re-start"))
        Assert.Equal({"UserName=apll", "Password=apll123", "vrmapll", "vrmpass", "VrmPath=C:\garrevex\"},
                     File.ReadAllLines(IO.Path.Combine("C:", "garrevex", "conf.dat")).Select(Function(l) Enc.Decr(l, True)))
        Globals.CreateLoadINI()
        Assert.True(Globals.GetLoginDetails())
        Assert.Equal("APLL01", Globals.SYBEMEXCode)
    End Sub

    <Fact>
    Public Sub ProductGroupMappingListsTheAccountsKeyCodes()
        Dim main = Start()
        Dim rows As New List(Of String)
        OnTile(Of frmProductGroups)(main, Function(t) t.Tile18,
                                    Sub(f) rows.AddRange(Enumerable.Range(1, f.flxProdGrps.Rows.Count - 1).Select(Function(r) CStr(f.flxProdGrps(r, "KeyCode")) & "^" & CStr(f.flxProdGrps(r, "Sub Product Desc")))))
        Assert.Contains("BP^Front Brake Pads", rows)
        Assert.Equal(ServerLines(279).Count, rows.Count)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub UserGroupIsCreatedChangedAndDeletedOnTheServer()
        Dim main = Start()
        Dim groups As New List(Of List(Of String))
        Dim find As Func(Of frmUserGroupsNew, Integer) = Function(f) Enumerable.Range(1, f.flxProdGrps.Rows.Count - 1).First(Function(r) CStr(f.flxProdGrps(r, "Product")) = "Workshop Kit")
        OnTile(Of frmUserGroupsNew)(main, Function(t) t.Tile11,
            Sub(f)
                AnswerInput(main, "Product Group", "Workshop Kit")
                f.btnAddProdGrp.PerformClick()
                f.flxProdGrps.Row = find(f)
                WhenShown(Of frmUserSubGrpsNew)(Sub(s)
                                                   s.flxGridSubGrpLst.Row = RowOf(s.flxGridSubGrpLst, s.flxGridSubGrpLst.Cols("Sub Product").Index, "Oil Filter")
                                                   s.btnAdd.PerformClick()
                                               End Sub)
                f.btnAddSubGrp.PerformClick()
                f.flxSubGrp.Row = 1
                WhenShown(Of frmUserGrpsProdsNew)(Sub(p)
                                                     p.flxProdItems.Row = 1
                                                     p.btnAdd.PerformClick()
                                                 End Sub)
                f.btnAddProdItem.PerformClick()
                f.cmdUpdate.PerformClick()
                groups.Add(ServerLines(273))
                ' Changed: moved to the top of the list.
                f.flxProdGrps.Row = find(f)
                Do While f.flxProdGrps.Row > 1
                    f.btnMoveUp.PerformClick()
                Loop
                f.cmdUpdate.PerformClick()
                groups.Add(ServerLines(273))
                ' Deleted: left unticked, with Batteries.
                f.flxProdGrps.Controls.OfType(Of CheckBox).First(Function(c) c.Name = "Workshop Kit").Checked = False
                f.flxProdGrps.Controls.OfType(Of CheckBox).First(Function(c) c.Name = "Batteries").Checked = False
                f.cmdUpdate.PerformClick()
                groups.Add(ServerLines(273))
                ' Load Default brings back every group of the catalogue.
                f.CmdDefault.PerformClick()
                f.cmdUpdate.PerformClick()
                groups.Add(ServerLines(273))
            End Sub, "SETUP1")
        Assert.Equal(4, Boxes.Where(Function(b) b.Contains("User groups have been updated.")).Count)
        Assert.Equal("Workshop Kit^Oil Filter^OILF^OILF-FL", groups(0).Last)
        Assert.StartsWith("Workshop Kit^", groups(1).First)
        Assert.DoesNotContain(groups(2), Function(l) l.StartsWith("Workshop Kit^") OrElse l.StartsWith("Batteries^"))
        Assert.Contains(groups(2), Function(l) l.StartsWith("Brake Pads^"))
        Assert.Equal(9, groups(3).Count)
        Assert.Contains("Batteries^Batteries^^BATT-EL", groups(3))
        ' The account goes back to the catalogue's groups, as the other tests expect.
        Globals.ACwebPrimaryAllServices.ACDelPGUser("DEMO01")
        main.Dispose()
    End Sub

    <Fact>
    Public Sub UserCatalogueLineIsSentListedAndDeleted()
        Dim main = Start()
        Dim listed As New List(Of String)
        OnTile(Of frmUserCatDetails)(main, Function(t) t.Tile12,
            Sub(f)
                f.lstMake.Text = "FORD"
                f.lstMod.Text = "FOCUS"
                f.lstSMod.Text = "ZETEC"
                f.lstEng.SetItemChecked(f.lstEng.Items.IndexOf("1.6"), True)
                f.lstPrgGrp.Text = "Brake Pads"
                f.lstSubGrp.SelectedItem = "Front Brake Pads"
                f.txtYear.Text = "2006"
                f.txtEndYr.Text = "2010"
                f.txtModDet.Text = "Hatchback"
                f.txtPrt.Text = "up123"
                f.txtSupp.Text = "Own Stock"
                f.cmdSend.PerformClick()
                f.cmdList.PerformClick()
                f.cmdDisplay.PerformClick()
                listed.Add(f.Label34.Text)
                Dim row As Integer = RowOf(f.tdbList, 9, "UP123")
                For Each r As C1.Win.C1FlexGrid.Row In f.tdbList.Rows
                    r.Selected = False
                Next
                listed.Add(String.Join("|", Enumerable.Range(1, 8).Select(Function(c) CStr(f.tdbList(row, c)))))
                f.tdbList.Row = row
                f.tdbList.Rows(row).Selected = True
                f.cmdDel.PerformClick()
                listed.Add(f.Label34.Text)
            End Sub, "SETUP1")
        Assert.Contains(Boxes, Function(b) b.Contains("User Application update complete."))
        Assert.Equal({"Applications Found : 2", "FORD|FOCUS|ZETEC|Hatchback||06-10|06-10|1.6", "Applications Found : 1"}, listed)
        main.Dispose()
    End Sub


    <Fact>
    Public Sub CatalogueNoteStatusIsChangedOnTheServer()
        Dim main = Start()
        Dim notes As New List(Of String)
        OnTile(Of frmCatNoteMtn)(main, Function(t) t.Tile10,
            Sub(f)
                f.cmdDisplay.PerformClick()
                Dim abs As Integer = RowOf(f.TdbNotes, 5, "P24061")
                notes.Add(CStr(f.TdbNotes(abs, 7)))
                notes.Add(CStr(f.TdbNotes(abs, 8)))
                f.TdbNotes.Row = abs
                f.TdbNotes.Col = 7
                f.TdbNotes.StartEditing()
                f.TdbNotes.Editor.Text = "2"
                f.TdbNotes.FinishEditing()
                f.cmdUpdate.PerformClick()
                f.cmdDisplay.PerformClick()
                notes.Add(CStr(f.TdbNotes(RowOf(f.TdbNotes, 5, "P24061"), 7)))
            End Sub, "SETUP1")
        Assert.Contains(Boxes, Function(b) b.Contains("Catalogue notes complete."))
        Assert.Equal({"1", "15/01/2024", "2"}, notes)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ShortcutsAreRestoredToTheDefaultsOnTheServer()
        Dim main = Start()
        Dim saved As New List(Of String)
        OnTile(Of frmShortcutsSetup)(main, Function(t) t.Tile19,
            Sub(f)
                f.btnDefault.PerformClick()
                f.chkUseCustom.Checked = True
                f.btnUpdate.PerformClick()
                saved.Add(String.Join("|", f.tlpPreview.Controls.OfType(Of Button).Select(Function(b) b.Text)))
            End Sub, "SETUP1")
        Assert.Contains(Boxes, Function(b) b.Contains("Update Complete."))
        Assert.StartsWith("Discs|Pads|Filters", saved(0))
        Assert.Equal(7, ServerLines(296).Count)
        Assert.Equal({"True"}, ServerLines(294))
        ' The account's own buttons go again, as the other tests expect the defaults.
        Globals.ACwebPrimaryAllServices.GetCustDatQ("demo", Enc.Encr("demo123", False), "DEMO01", 298)
        Globals.ACwebPrimaryAllServices.GetCustDatQ("demo", Enc.Encr("demo123", False), "DEMO01~False", 293)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ReportsAndPagesShowTheirContent()
        Dim main = Start()
        Directory.CreateDirectory(IO.Path.Combine("C:", "aconline"))
        Dim seen As New List(Of String)
        ' Latest section data: the sections updated in the last fortnight (Pagid's front pads).
        OnTile(Of FrmSecUpdateRpt)(main, Function(t) t.Tile2, Sub(f) seen.Add(f.Label3.Text & "|" & CStr(f.grdPref(f.grdPref.Rows.Fixed, 1))))
        ' As EPS the same sections come through CWREP V=9.
        Globals.SYBEMEXCode = "EPS"
        OnTile(Of FrmSecUpdateRpt)(main, Function(t) t.Tile2, Sub(f) seen.Add(f.Label3.Text & "|" & CStr(f.grdPref(f.grdPref.Rows.Fixed, 1))))
        Globals.SYBEMEXCode = "DEMO01"
        ' A lost sale, logged on the catalogue query screen as the exhaust screen opens it
        ' (frmNewExhaustVer2.cmdFback: screen 3, the part line and the vehicle), query type Lost Sale,
        ' on the PC that the program was started for (/PCN=).
        Dim lost As Integer = ServerLines(36).Count + 1
        Globals.PCname = "TESTPC1"
        Using log As New FrmLogDetails
            log.xWhichScreen = 3
            log.xUseVrm = False
            log.xDataDetails = "FORD, FOCUS^^Rear silencer^EXH123*FORD^FOCUS^ZETEC^1.6^2008*EXHS-EX*EXH123*Rear silencer"
            log.xVehDetails = "FORD^FOCUS^ZETEC^1.6^2008"
            log.Show()
            log.txtCConn.Text = "Jo Bloggs"
            log.txtCCno.Text = "01234 567890"
            log.cmdNext.PerformClick()
            log.cmbQuery.SelectedItem = "Lost Sale"
            log.cmbSupplier.SelectedIndex = 0
            log.cmbLSR.SelectedItem = "Price"
            log.txtDataLog.Text = "Bought at A & B"
            log.cmdSend.PerformClick()
        End Using
        Globals.PCname = String.Empty
        ' The lost sale report (the section update screen in mode 4) lists it through its Display/2
        ' button (the toolbar's does the same), each field under its caption; F4 exports them.
        OnTile(Of FrmSecUpdate)(main, Function(t) t.Tile17,
                                Sub(f)
                                    f.cmdDisplay2.PerformClick()
                                    Dim col = Function(caption As String) Enumerable.Range(0, f.grdPref.Cols.Count).First(Function(c) f.grdPref.Cols(c).Caption = caption)
                                    Dim row As Integer = RowOf(f.grdPref, col("Comments"), "Bought at A & B")
                                    seen.Add(f.Label3.Text & "|" & String.Join("|", {"Make", "Model", "Sub Model", "Eng", "Year", "Product Group", "Supplier", "Part No.", "Machine ID", "User Details"}.Select(Function(c) CStr(f.grdPref(row, col(c))))))
                                    Raise(f, "OnKeyDown", New KeyEventArgs(Keys.F4))
                                    Dim line() As String = File.ReadAllLines(IO.Path.Combine("C:", "garrevex", "LostSaleReport.txt")).First(Function(l) l.Contains("Bought at A & B")).Split(ControlChars.Tab)
                                    seen.Add(line(7) & line(11))
                                End Sub)
        ' Performance analysis of this month's look-ups, on a UK PC (its months are read day first).
        LookUp(main, "AB12CDE")
        PickProduct(main, "Brake Pads")
        main.btnNext.PerformClick()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            OnTile(Of frmPerformanceStats)(main, Function(t) t.Tile5,
                                           Sub(f)
                                               seen.Add(f.cmbMonth4.Text & "|" & String.Join(",", f.Chart4.Series(0).Points.Select(Function(p) p.AxisLabel)))
                                               Using bmp As New Drawing.Bitmap(f.Chart4.Width, f.Chart4.Height)
                                                   f.Chart4.DrawToBitmap(bmp, New Drawing.Rectangle(Drawing.Point.Empty, bmp.Size))
                                               End Using
                                           End Sub)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        OnTile(Of frmWhatsNew)(main, Function(t) t.Tile9, Sub(f) seen.Add(f.Text & "|" & f.lblDisc.Text.Contains("liability")))
        ' What's new, supplier review and training: the pages the browser shows.
        For Each tile In New Func(Of frmTiles, Control)() {Function(t) t.Tile3, Function(t) t.Tile1, Function(t) t.Tile6}
            OnTile(Of frmWebBrowser)(main, tile,
                                     Sub(f)
                                         WaitFor(Function() f.WebBrowser1.ReadyState = WebBrowserReadyState.Complete)
                                         seen.Add(f.WebBrowser1.Document.Title)
                                     End Sub)
        Next
        Assert.Equal({"Total sections : 1|Pagid Front Pads", "Total sections : 1|Pagid Front Pads", "Total Lost Sales : " & lost & "|FORD|FOCUS|ZETEC|1.6|2008|Exhaust Systems|BOSAL|EXH123|TESTPC1|Jo Bloggs, 01234 567890, ", """BOSAL""""EXH123""", Date.Now.ToString("MMM yyyy", New Globalization.CultureInfo("en-GB")) & "|Brake Pads", "Autocat+ Disclaimer|True",
                      "What's New in Version 9", "Supplier Review", "Training - Walkthrough"}, seen)
        Assert.Equal("", Errors())
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ConsumablesAreBrowsedFilteredSearchedAndBasketed()
        Dim main = Start()
        main.btnCons.PerformClick()
        Dim f = Application.OpenForms.OfType(Of Consumables.frmConsumables).Single
        Dim seen As New List(Of String)
        Dim click = New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        Dim shown As Func(Of String) = Function() String.Join(",", Enumerable.Range(1, 10).Where(Function(i) f.Controls.Find("Panel" & i, True)(0).Visible).Select(Function(i) f.Controls.Find("lblPartNo" & i, True)(0).Text & f.Controls.Find("lblProdDesc" & i, True)(0).Text))
        seen.Add(f.lblSupplierDesc1.Text)
        ' The supplier's tiers: its main tier's button, the tier-1 list under it, the tier-2 panels.
        Raise(f.HomePanel1, "OnMouseDown", click)
        Dim group As Button = f.pnlButtonFilters.Controls.OfType(Of Button).Single
        Raise(group, "OnMouseClick", click)
        Dim list = f.Controls.OfType(Of Panel).Single(Function(p) p.Name.StartsWith("CatPanel")).Controls.OfType(Of DataGridView).Single
        Raise(list, "OnCellClick", New DataGridViewCellEventArgs(0, Enumerable.Range(0, list.Rows.Count).First(Function(r) CStr(list(0, r).Value) = "Gloves")))
        seen.Add(group.Text & ">" & shown())
        Raise(f.Panel1, "OnMouseDown", click)
        seen.Add(shown())
        ' A filter keeps the products that carry it.
        Dim size = f.pnlFilter.Controls.OfType(Of Panel).SelectMany(Function(p) p.Controls.OfType(Of TreeView)).Single(Function(t) t.Name = "Size")
        size.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Large").Checked = True
        Application.DoEvents()
        seen.Add(shown())
        ' Unticked again, no filter is counted.
        size.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Large").Checked = False
        Application.DoEvents()
        Assert.Equal("(0)", f.lblFiltNo.Text)
        ' More information, and the basket.
        WhenShown(Of Consumables.frmAdditionalInfo)(Sub(a) seen.Add(a.Text & "|" & a.wbNote.DocumentText.Contains("Box of 100")))
        f.btnSelect1.PerformClick()
        f.btnAdd1.PerformClick()
        WhenShown(Of Consumables.frmBasket)(Sub(b)
                                                seen.Add(String.Join(",", Consumables.ConsumableGlobals.ConsumableTables.Tables("Basket").Rows.Cast(Of DataRow).Select(Function(r) r("Part Number") & "x" & r("Qty"))))
                                                b.dgvBasket.Rows(0).Selected = True
                                                b.cmdRemove.PerformClick()
                                            End Sub)
        f.btnBasket.PerformClick()
        seen.Add(f.btnBasket.Text)
        ' A search by description, across the supplier's tiers.
        f.SearchBox.Text = "cleaner"
        Raise(f.SearchBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        seen.Add(shown())
        ' The supplier's web page.
        WhenShown(Of frmWebBrowser)(Sub(w)
                                        WaitFor(Function() w.WebBrowser1.ReadyState = WebBrowserReadyState.Complete)
                                        seen.Add(w.WebBrowser1.Document.Title)
                                    End Sub)
        Raise(f.lnkWebsite, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.lnkWebsite.Links(0)))
        Check()
        Assert.Equal({"WORKSHOP SUPPLIES", "Workshop>Nitrile", "GL-100Nitrile gloves large (100),GL-101Nitrile gloves medium (100)", "GL-100Nitrile gloves large (100)",
                      "GL-100|True", "GL-100x1", "VIEW BASKET (0)", "BC-500Brake cleaner 500ml", "Consumables"}, seen)
        f.Dispose()
        main.Dispose()
    End Sub

    <Fact>
    Public Sub AnApllAccountGetsTheOlderConsumablesScreen()
        ' Signed in as apllc (account APLL): its news and misc pages, and Cons opens frmCons on the
        ' account's sub groups, their product lines and products.
        Dim main = Start(conf:={"UserName=apllc", "Password=apllc123", "vrmapllc", "vrmpass"})
        Dim seen As New List(Of String)
        For Each page In {main.btnAPNews, main.btnMisc}
            WhenShown(Of frmWebBrowser)(Sub(f)
                                            WaitFor(Function() f.WebBrowser1.ReadyState = WebBrowserReadyState.Complete)
                                            seen.Add(f.WebBrowser1.Document.Title)
                                        End Sub)
            page.PerformClick()
            Check()
        Next
        WhenShown(Of frmCons)(Sub(c)
                                  seen.Add(String.Join(",", c.lstSubGroup.Items.Cast(Of String)))
                                  c.lstSubGroup.SelectedItem = "Workshop"
                                  seen.Add(String.Join(",", c.lstProdLine.Items.Cast(Of String)))
                                  c.lstProdLine.SelectedItem = "Gloves"
                                  c.lstProd.SelectedIndex = 0
                                  seen.Add(c.lstProd.Items.Count & " " & c.lblECPnumber.Text & " " & c.lblSupp.Text & " " & c.txtInfo.Text)
                              End Sub, Function(c) c.lstSubGroup.Items.Count > 0)
        main.btnCons.PerformClick()
        Check()
        Assert.Equal({"Product News", "Misc Parts", "Car Care,Workshop", "Chemicals,Gloves", "2 GL-100 WORKSHOP SUPPLIES Box of 100"}, seen)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub AConsumablesOnlyAccountGetsOnlyThatScreenAtStart()
        ' The program itself (its start ends the process once the screen closes), signed in as cons.
        Dim work As String = IO.Path.Combine(IO.Path.GetTempPath(), "autocat-cons-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(IO.Path.Combine(work, "C:", "garrevex"))
        WriteConf(work, "UserName=cons", "Password=cons123", "vrmdemo", "vrmpass", "VrmPath=C:\garrevex\")
        Dim before As Integer = Server.Log.Length
        Dim exe As String = IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath), "Autocat.exe")
        Using program = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("mono", """" & exe & """") With {.WorkingDirectory = work, .UseShellExecute = False})
            Dim until As Date = Date.Now.AddSeconds(60)
            Do Until Server.Log.Substring(before).Contains("GetConsumablesSupplier") OrElse Date.Now > until OrElse program.HasExited
                Threading.Thread.Sleep(200)
            Loop
            Threading.Thread.Sleep(2000)
            Dim requests As String = Server.Log.Substring(before)
            Dim running As Boolean = Not program.HasExited
            If running Then program.Kill()
            Assert.True(running)
            Assert.Contains("GetConsumableUser", requests)
            Assert.Contains("GetConsumablesSupplier", requests)
            ' The main window's own loading after the sign-in never starts.
            Assert.DoesNotContain("V=279", requests)
        End Using
        Directory.Delete(work, True)
    End Sub
End Class
