Imports System.Reflection
Imports Dalnoren

''' <summary>
''' frmMain as the program opens it, signed in to the stand-in catalogue server, for the tests of the
''' main window: a working folder with C:/garrevex/conf.dat, the message boxes answered and recorded,
''' and the modal screens that a click opens handed to the test while they show.
''' </summary>
Friend Module MainWindow
    Friend ReadOnly Boxes As New List(Of String)
    ''' <summary>How the next boxes are answered, in turn; Yes (or OK) once it is empty.</summary>
    Friend ReadOnly Answers As New Queue(Of DialogResult)
    Private ReadOnly Shown As New List(Of Func(Of Form, Boolean))
    Private Failure As Exception
    Private Watch As Timer

    ''' <summary>
    ''' Opens the main window signed in as demo (or with the conf.dat lines given), in a new working
    ''' folder (or, again, in the last one) whose C:/garrevex holds conf.dat and the files given (name
    ''' below C:/garrevex, text).
    ''' </summary>
    Friend Function Start(Optional ByVal files As IDictionary(Of String, String) = Nothing, Optional ByVal again As Boolean = False, Optional ByVal conf() As String = Nothing) As frmMain
        Dim work As String = If(again, Environment.CurrentDirectory, IO.Path.Combine(IO.Path.GetTempPath(), "autocat-main-" & Guid.NewGuid.ToString("N")))
        Directory.CreateDirectory(IO.Path.Combine(work, "C:", "garrevex"))
        For Each f In If(files, New Dictionary(Of String, String))
            Dim target = IO.Path.Combine(work, "C:", "garrevex", f.Key)
            Directory.CreateDirectory(IO.Path.GetDirectoryName(target))
            File.WriteAllText(target, f.Value)
        Next
        WriteConf(work, If(conf, {"UserName=demo", "Password=demo123", "vrmdemo", "vrmpass", "VrmPath=C:\garrevex\"}))
        Environment.CurrentDirectory = work
        Globals.Branch = String.Empty
        Globals.StartUp()
        Boxes.Clear()
        Answers.Clear()
        Shown.Clear()
        Failure = Nothing
        ' A new timer each time: the tests may run on another thread, whose messages it needs.
        If Watch IsNot Nothing Then Watch.Dispose()
        Watch = New Timer With {.Interval = 100}
        AddHandler Watch.Tick, AddressOf Watch_Tick
        Watch.Start()
        ' The program's own instance (My.Forms.frmMain), which the other screens read as frmMain.
        Dim main = My.MyProject.Forms.frmMain
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Writes C:/garrevex/conf.dat below folder, each line encoded as the program reads it (Enc.Encr).</summary>
    Friend Sub WriteConf(ByVal folder As String, ByVal ParamArray lines() As String)
        File.WriteAllLines(IO.Path.Combine(folder, "C:", "garrevex", "conf.dat"), Array.ConvertAll(lines, Function(l) Enc.Encr(l, True)))
    End Sub

    ''' <summary>A message box's caption and text, as the tests record it.</summary>
    Friend Function BoxText(ByVal f As Form) As String
        Return f.Text & ": " & String.Join(" ", f.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f))))
    End Function

    ''' <summary>
    ''' The next form of type T that shows (and is ready, when ready is given) is handed to act,
    ''' after the tick that saw it (so that a box the act opens is answered too), and then closed;
    ''' what act throws is kept for Check.
    ''' </summary>
    Friend Sub WhenShown(Of T As Form)(ByVal act As Action(Of T), Optional ByVal ready As Func(Of T, Boolean) = Nothing)
        Dim seen As Date = Date.MaxValue
        Shown.Add(Function(f As Form)
                      If TypeOf f IsNot T OrElse Not f.Visible Then Return False
                      ' A screen that fills itself after it shows is given up to five seconds to be ready.
                      If seen = Date.MaxValue Then seen = Date.Now
                      If ready IsNot Nothing AndAlso Not ready(CType(f, T)) AndAlso Date.Now < seen.AddSeconds(5) Then Return False
                      f.BeginInvoke(Sub()
                                        Try
                                            act(CType(f, T))
                                        Catch ex As Exception
                                            Failure = ex
                                        End Try
                                        If Not f.IsDisposed Then f.Close()
                                    End Sub)
                      Return True
                  End Function)
    End Sub

    ''' <summary>Stops answering boxes, so that the tests that come next see their own.</summary>
    Friend Sub [Stop]()
        If Watch IsNot Nothing Then Watch.Dispose()
        Watch = Nothing
    End Sub

    ''' <summary>Rethrows what a WhenShown act threw.</summary>
    Friend Sub Check()
        Dim ex = Failure
        Failure = Nothing
        If ex IsNot Nothing Then Throw New Exception(ex.Message, ex)
    End Sub

    Private Sub Watch_Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.Name = "MessageBoxForm" Then
                Boxes.Add(BoxText(f))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue, DialogResult.Yes)
                f.Close()
            Else
                For Each w In Shown.ToList
                    If w(f) Then Shown.Remove(w)
                Next
            End If
        Next
    End Sub

    ''' <summary>Runs the message loop until cond holds, five seconds at most.</summary>
    Friend Sub WaitFor(ByVal cond As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(5)
        Do Until cond() OrElse Date.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Raises a control's event as the user's action would (OnKeyDown, OnDoubleClick...).</summary>
    Friend Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        c.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
        Application.DoEvents()
    End Sub

    Friend Sub LookUp(ByVal main As frmMain, ByVal reg As String)
        main.cmbVrm.Text = reg
        Raise(main.cmbVrm, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Picks the product group and its first sub group into the multi-product list.</summary>
    Friend Sub PickProduct(ByVal main As frmMain, ByVal group As String)
        main.lstPrgGrp.Text = group
        main.lstSubGrp.SelectedIndex = 0
        Raise(main.lstSubGrp, "OnDoubleClick", EventArgs.Empty)
    End Sub
End Module

<Collection("CatalogueServer")>
Public Class FrmMainLookupTests
    Implements IDisposable

    Public Sub New(ByVal server As CatalogueServerFixture)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MainWindow.Stop()
    End Sub

    <Fact>
    Public Sub RegistrationLookupFillsTheVehicleAndItsHistory()
        Dim main = Start()
        LookUp(main, "AB12CDE")
        Assert.Equal("FORD", main.ddCarList.Text)
        Assert.Equal("FOCUS", main.lstSelMod.Text)
        Dim vehicle = Function() String.Join(" / ", main.ddCarList.Text, main.lstSelMod.Text, main.lstSelSmod.Text, main.lstSelEng.Text, String.Join(",", main.lstSelYear.Items.Cast(Of Object)))
        Dim first As String = vehicle()
        Assert.StartsWith("FORD / FOCUS / ZETEC / 1.6 / 2", first)
        Assert.Contains(main.ACDATASET.Tables("VRM").Rows.Cast(Of DataRow), Function(r) r("l1") = "WF0AXXGCDA8U12345")
        Assert.Contains(main.ACDATASET.Tables("VRMHistory").Rows.Cast(Of DataRow), Function(r) r("VRM") = "AB12CDE")
        ' The context menu's Copy puts the VIN on the clipboard.
        main.cmdCopyVin.GetType.GetMethod("PerformClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.cmdCopyVin, Nothing)
        Assert.Equal("WF0AXXGCDA8U12345", Clipboard.GetText)
        ' The VIN button that the lookup puts on the vehicle grid opens the VIN details.
        main.grdVRMnew.Controls.Cast(Of Control).SelectMany(Function(p) p.Controls.OfType(Of Button)).First.PerformClick()
        Dim vin = Application.OpenForms.OfType(Of frmVin).Single
        vin.Dispose()
        ' Print VRM details (the APLL accounts' button): the printer dialog, then the question; the
        ' printout needs all 26 rows of the VRM table (with no printer here it is logged, not printed).
        WhenShown(Of Form)(Sub(p) p.AcceptButton.PerformClick(), Function(p) p.Text = "Print")
        Raise(main.btnPrintVRM, "OnClick", EventArgs.Empty)
        Check()
        Assert.Contains(Boxes, Function(b) b.Contains("print the VRM details"))
        ' Two more starts in the same folder read the history back as the start before rewrote it.
        For i As Integer = 1 To 2
            main.Dispose()
            main = Start(again:=True)
        Next
        Assert.Equal("AB12CDE", main.ACDATASET.Tables("VRMHistory").Rows(0)("VRM"))
        Assert.Equal("ZETEC", main.ACDATASET.Tables("VRMHistory").Rows(0)("Sub Model"))
        ' The supplier details come back from their cache, sinf.dl, whose first line is its version.
        Dim sinf = File.ReadAllLines(IO.Path.Combine("C:", "garrevex", "sinf.dl"))
        Assert.Equal(sinf.Length - 2, Globals.SuppInfo.UpperBound(1))
        Assert.Equal(sinf(1).Split("^"c)(0), Globals.SuppInfo(0, 0))
        ' Looked up again, from the history, it shows the vehicle as the first lookup did.
        LookUp(main, "AB12CDE")
        Assert.Equal(first, vehicle())
        main.Dispose()
    End Sub

    <Fact>
    Public Sub MakeAndModelFromTheCarListShowTheParts()
        Dim main = Start()
        main.ddCarList.OpenDropDown()
        Dim cars = Application.OpenForms.OfType(Of CarList).Single
        cars.lstMake.Text = "FORD"
        cars.lstModal.Text = "FOCUS"
        cars.lstSubMod.SelectedIndex = 0
        cars.lstEng.SelectedIndex = 0
        cars.lstYear.SelectedIndex = 0
        Raise(cars.lstYear, "OnClick", EventArgs.Empty)
        Assert.False(cars.Visible)
        Assert.Equal("FORD", main.ddCarList.Text)
        Assert.Equal("FOCUS", main.lstSelMod.Text)
        Assert.NotEqual("", main.lstSelYear.Text)
        PickProduct(main, "Brake Pads")
        main.btnNext.PerformClick()
        Assert.True(main.flxCatParts.Rows.Count > 1)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ProductSearchAddsTheSubGroupToTheList()
        Dim main = Start()
        main.txtVehProdSearch.Text = "pads"
        Raise(main.txtVehProdSearch, "OnKeyUp", New KeyEventArgs(Keys.S))
        main.lstSearch.SelectedItem = main.lstSearch.Items.Cast(Of String).First(Function(i) i.StartsWith("Brake Pads · "))
        Raise(main.lstSearch, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(1, main.lstMulti.Items.Count)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ProductSearchScreenShowsThePartsOfItsPick()
        Dim main = Start()
        LookUp(main, "AB12CDE")
        PickProduct(main, "Brake Pads")
        main.btnNext.PerformClick()
        main.btnProdSearch.PerformClick()
        Dim search = Application.OpenForms.OfType(Of frmProdSearch).Single
        search.txtVehProdSearch.Text = "discs"
        Raise(search.txtVehProdSearch, "OnKeyUp", New KeyEventArgs(Keys.S))
        search.lstSearch.SelectedItem = search.lstSearch.Items.Cast(Of String).First(Function(i) i.StartsWith("Brake Discs · "))
        Raise(search.lstSearch, "OnDoubleClick", EventArgs.Empty)
        Assert.Contains(main.flxCatParts.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Skip(1), Function(r) CStr(r("Description")).ToLower.Contains("disc"))
        search.Dispose()
        main.Dispose()
    End Sub

    <Fact>
    Public Sub PartsListDropDownShowsAnotherProduct()
        Dim main = Start()
        LookUp(main, "AB12CDE")
        PickProduct(main, "Brake Pads")
        main.btnNext.PerformClick()
        main.ddlProdGrp.OpenDropDown()
        Dim products = Application.OpenForms.OfType(Of Dalnoren.DropDown.PartsList).Single
        Dim discs = products.PrtsCatList.TabPages.Cast(Of TabPage).First(Function(p) p.Text = "Brake Discs")
        Dim list = CType(discs.Controls(0), ListBox)
        list.SelectedIndex = 0
        Raise(list, "OnClick", EventArgs.Empty)
        Assert.StartsWith("Brake Discs · ", main.ddlProdGrp.Text)
        Assert.Contains(main.flxCatParts.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Skip(1), Function(r) CStr(r("Description")).ToLower.Contains("disc"))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub PartsCompareAndFullImageOpenForTheParts()
        Dim main = Start()
        LookUp(main, "AB12CDE")
        PickProduct(main, "Brake Pads")
        main.btnNext.PerformClick()
        Dim compared As Integer = -1, image As String = Nothing
        WhenShown(Of frmPartsCompare)(Sub(c) compared = c.flxPartsList.Rows.Count - c.flxPartsList.Rows.Fixed)
        Raise(main, "OnKeyDown", New KeyEventArgs(Keys.F6))
        Check()
        Assert.True(compared > 0)
        ' A click on a part's picture symbol shows its picture in full.
        Dim grid = main.flxCatParts
        Dim part = grid.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) r.Index > 0 AndAlso CStr(r("ImgPath")) <> "")
        Dim icon = grid.GetCellRect(part.Index, grid.Cols("Icon").Index, False)
        WhenShown(Of frmPDFImg)(Sub(p) p.btnOk.PerformClick())
        WhenShown(Of frmImage)(Sub(i) image = i.Label1.Text)
        Raise(grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, icon.X + icon.Width \ 2, icon.Y + icon.Height \ 2, 0))
        Check()
        Assert.Equal(CStr(part("Part Number")), image)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub UnknownRegistrationGivesTheServersMessage()
        Dim main = Start()
        LookUp(main, "ZZ99ZZZ")
        Assert.NotEmpty(Boxes)
        Assert.Equal(0, main.ACDATASET.Tables("VRM").Rows.Count)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub DisplayShowsThePartsAndBackReturns()
        Dim main = Start()
        LookUp(main, "AB12CDE")
        PickProduct(main, "Brake Pads")
        main.btnNext.PerformClick()
        Assert.True(main.pnlCatParts.Visible)
        Assert.True(main.flxCatParts.Rows.Count > 1)
        Assert.Contains("BREMBO", CType(main.flxCatParts.Cols("Supplier").Filter, BrandFilterV2).FilterValues)
        main.Button2.PerformClick()
        Assert.False(main.pnlCatParts.Visible)
        ' Clear List (F6) empties the multi-product list; Clear All (F4) the vehicle too.
        main.btnClear.PerformClick()
        Assert.Equal(0, main.lstMulti.Items.Count)
        main.btnCancel.PerformClick()
        Assert.Equal("", main.ddCarList.Text)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub AlternativeSuppliersAsEpsListTheOtherSections()
        ' The alternative suppliers, as ShowAltSuppliers opens them, for the vehicle looked up:
        ' EPS reads the other sub-product's sections through GetSecOthFTECP.
        Dim main = Start()
        LookUp(main, "AB12CDE")
        Globals.SYBEMEXCode = "EPS"
        Dim seen As String = Nothing
        WhenShown(Of frmConfig)(Sub(f) seen = CStr(f.grdPref(f.grdPref.Rows.Fixed, 0)) & "|" & CStr(f.grdPref(f.grdPref.Rows.Fixed, 2)))
        Using alt As New frmConfig With {.xScr = False, .xSgrp = "DISC-BR^", .xSOther = True}
            alt.ShowDialog(main)
        End Using
        Globals.SYBEMEXCode = "DEMO01"
        Check()
        main.Dispose()
        Assert.Equal("BRD1|Brembo Front Discs", seen)
    End Sub

    <Fact>
    Public Sub TreeViewSwitchShowsTheProductTree()
        Dim main = Start()
        LookUp(main, "AB12CDE")
        main.btnListSwitch.PerformClick()
        Assert.True(Globals.IsTreeView)
        Assert.True(main.lstNewProds.Visible)
        Assert.True(main.lstNewProds.Items.Count > 0)
        Assert.True(main.tvSubGrp.Nodes.Count > 0)
        ' Products ticked in two groups: Display shows the first, and the paging buttons step on.
        Dim tick = Sub(code As String)
                       Dim n = main.tvSubGrp.Nodes.Find(code & "~ProdCode", True).Single
                       n.Checked = True
                       Raise(main.tvSubGrp, "OnAfterCheck", New TreeViewEventArgs(n, TreeViewAction.ByMouse))
                   End Sub
        tick("PADS")
        main.lstNewProds.SelectedIndex = main.lstNewProds.Items.Cast(Of DataRowView).ToList.FindIndex(Function(r) r("ProdMainGrp") = "Electrical")
        tick("BATT")
        main.btnNext.PerformClick()
        Assert.Contains(main.flxCatParts.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Skip(1), Function(r) CStr(r("Part Number")) = "P24061")
        main.btnFwd.PerformClick()
        Assert.Equal("Electrical · Batteries", main.ddlProdGrp.Text)
        Assert.Equal("E38", CStr(main.flxCatParts.Rows(1)("Part Number")))
        main.btnBk.PerformClick()
        Assert.StartsWith("Braking · ", main.ddlProdGrp.Text)
        main.btnListSwitch.PerformClick()
        Assert.False(Globals.IsTreeView)
        Assert.True(main.lstPrgGrp.Visible)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ShortcutButtonShowsItsParts()
        Dim main = Start()
        LookUp(main, "AB12CDE")
        Dim pads = main.tlpShortcuts.Controls.Cast(Of Control).First(Function(c) c.Text = "Pads")
        CType(pads, Button).PerformClick()
        Assert.True(main.pnlCatParts.Visible)
        Assert.True(main.flxCatParts.Rows.Count > 1)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ExhaustShowsTheSystemOfTheSilencer()
        Dim main = Start()
        LookUp(main, "AB12CDE")
        CType(main.tlpShortcuts.Controls.Cast(Of Control).First(Function(c) c.Text = "Exhausts"), Button).PerformClick()
        Dim parts As Integer = -1
        Dim used As String = Nothing
        ' frmExhaust: Comp lists the catalogue's systems; Use (its link) shows the one picked there.
        WhenShown(Of frmExhaust)(Sub(x)
                                     parts = x.GrdExh.Rows.Count - x.GrdExh.Rows.Fixed
                                     x.cmdComp.PerformClick()
                                     x.GrdComp.Row = x.GrdComp.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) CStr(r(3)) = "281-345").Index
                                     GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(x.cmdUse, {New LinkLabelLinkClickedEventArgs(Nothing)})
                                     used = x.txtExhaust.Text & " " & (x.GrdExh.Rows.Count - x.GrdExh.Rows.Fixed) & " " & x.Panel2.Visible
                                 End Sub, Function(x) x.GrdExh.Rows.Count > x.GrdExh.Rows.Fixed)
        Raise(main, "OnKeyDown", New KeyEventArgs(Keys.F7))
        Check()
        Assert.True(parts > 0)
        Assert.Equal("281-345 2 False", used)
        ' An APLL account (apll), started with the till link (the fps.csv marker), gets frmNewExhaustVer2.
        main.Dispose()
        File.WriteAllText(IO.Path.Combine("C:", "garrevex", "fps.csv"), "")
        WriteConf(Environment.CurrentDirectory, "UserName=apll", "Password=apll123", "vrmapll", "vrmpass")
        main = My.MyProject.Forms.frmMain
        main.Show()
        LookUp(main, "AB12CDE")
        CType(main.tlpShortcuts.Controls.Cast(Of Control).First(Function(c) c.Text = "Exhausts"), Button).PerformClick()
        Dim journal As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PosLink.journal.txt")
        Dim mark As Integer = If(File.Exists(journal), File.ReadAllLines(journal).Length, 0)
        Dim seen As New List(Of String)
        Dim kit As String = Nothing
        WhenShown(Of frmNewExhaustVer2)(Sub(x)
                                            ' Moving to a line displays its system's parts and the line's details.
                                            For Each sys In {"281-346", "281-345"}
                                                x.tdbParts.Row = x.tdbParts.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) CStr(r(3)) = sys).Index
                                            Next
                                            seen.Add(x.lblPFnd.Text & ", " & x.GrdExh(2, 1) & ", " & x.GrdPrtInfo(0, 1))
                                            ' None, then a click in Sel ticks the fitting kit alone; Include (F11) sends it to the till.
                                            x.cmdNone.PerformClick()
                                            x.GrdExh.Row = 2
                                            x.GrdExh.Col = 9
                                            Raise(x.GrdExh, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                                            Raise(x, "OnKeyDown", New KeyEventArgs(Keys.F11))
                                            x.cmdAll.PerformClick()
                                            seen.Add(x.GrdExh(1, 9) & x.GrdExh(2, 9))
                                            kit = CStr(x.GrdExh(2, 0))
                                            ' Comp shows the next catalogue line beside it; the first Quit closes that panel.
                                            x.cmdComp.PerformClick()
                                            seen.Add(x.frmImgComp.Visible & " " & x.txtExsys1.Text & " " & x.GrdPrtInfoC(0, 1))
                                            x.cmdQuit.PerformClick()
                                            ' A right click in the details opens the text search; Go closes it.
                                            Raise(x.GrdPrtInfo, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                                            seen.Add(x.frmImgComp.Visible & " " & x.Frame3.Visible)
                                            x.cmdGo.PerformClick()
                                            ' Feedback opens the catalogue query (FrmLogDetails, screen 3) for the vehicle.
                                            WhenShown(Of FrmLogDetails)(Sub(l) seen.Add(l.lblMake.Text & " " & l.lblModel.Text))
                                            x.cmdFback.PerformClick()
                                            x.cmdQuit.PerformClick()
                                            seen.Add(x.Frame3.Visible & " " & x.Visible)
                                        End Sub, Function(x) x.tdbParts.Rows.Count > x.tdbParts.Rows.Fixed)
        Raise(main, "OnKeyDown", New KeyEventArgs(Keys.F7))
        Check()
        Assert.Equal({"Total parts found = 2, Fitting kit, Rear", "11", "True 281-346 Front", "False True", "FORD FOCUS", "False False"}, seen)
        Assert.Equal({"PassPartToPOS " & kit & "~1~AB12CDE 2008 FORD FOCUS ZETEC 1.6"}, File.ReadAllLines(journal).Skip(mark).Where(Function(l) l.Contains("PassPartToPOS")).Select(Function(l) l.Substring(20).Trim))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub CrossReferenceOpensForThePart()
        Dim main = Start()
        LookUp(main, "AB12CDE")
        PickProduct(main, "Brake Pads")
        main.btnNext.PerformClick()
        main.btnXRef.PerformClick()
        Dim xref = Application.OpenForms.OfType(Of frmBuyersXref).FirstOrDefault
        Assert.NotNull(xref)
        Assert.Equal(main.flxCatParts.Rows(main.flxCatParts.Row)("Part Number"), xref.PartNumber)
        xref.Dispose()
        ' Buyers guide (F5): a line's "Create User Catalogue", after the account password, opens
        ' frmUserCatDetails filled from the line; Send stores it (listed, then deleted). The item's
        ' handler is called for line 1, since Mono's right-click menu would hold the test.
        main.flxCatParts.Row = main.flxCatParts.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) r.Index > 0 AndAlso CStr(r("Part Number")) = "P24061").Index
        Raise(main, "OnKeyDown", New KeyEventArgs(Keys.F5))
        Dim buyers = Application.OpenForms.OfType(Of frmBuyersXref).Single
        Dim listed As String = Nothing
        WhenShown(Of frmUserCatDetails)(Sub(d)
                                            d.cmdSend.PerformClick()
                                            d.cmdList.PerformClick()
                                            d.cmdDisplay.PerformClick()
                                            Dim row = Enumerable.Range(1, d.tdbList.Rows.Count - 1).First(Function(r) CStr(d.tdbList(r, 9)) = "P24061")
                                            listed = String.Join("|", Enumerable.Range(1, 9).Select(Function(c) CStr(d.tdbList(row, c))))
                                            For Each r As C1.Win.C1FlexGrid.Row In d.tdbList.Rows
                                                r.Selected = (r.Index = row)
                                            Next
                                            d.tdbList.Row = row
                                            d.cmdDel.PerformClick()
                                            listed &= " " & Enumerable.Range(1, d.tdbList.Rows.Count - 1).Count(Function(r) CStr(d.tdbList(r, 9)) = "P24061")
                                        End Sub, Function(d) d.txtDescription.Text <> "")
        buyers.GetType.GetField("flxRowIndex", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(buyers, 1)
        buyers.BeginInvoke(Sub()
                               buyers.txtPword.Text = Globals.ClientPW
                               buyers.btnPWOK.PerformClick()
                           End Sub)
        buyers.GetType.GetMethod("LoadUserCatDet", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(buyers, {Nothing, EventArgs.Empty})
        Check()
        Assert.Equal("FORD|FOCUS||Focus||05-11|05-11|1.6|P24061 0", listed)
        buyers.Dispose()
        main.Dispose()
    End Sub
End Class
