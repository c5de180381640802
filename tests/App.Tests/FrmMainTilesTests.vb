Imports System.Reflection
Imports System.Xml
Imports Dalnoren

''' <summary>
''' frmMain's Parameters/Reports tiles (btnTiles opens frmTiles) and its consumables (btnCons), signed
''' in as demo (account DEMO01, local password SETUP1) against the stand-in catalogue server. The
''' screens open modally, as the program opens them; a timer works off each test's steps as their
''' screens come up and answers the message boxes.
''' </summary>
<Collection("CatalogueServer")>
Public Class FrmMainTilesTests
    Implements IDisposable
    Private ReadOnly Boxes As New List(Of String)
    Private ReadOnly Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "autocat-tiles-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Before As String = Environment.CurrentDirectory
    Private ReadOnly Main As frmMain
    ''' <summary>How the next message box is answered (OK, Yes...).</summary>
    Private Answer As DialogResult = DialogResult.OK

    Public Sub New(ByVal server As CatalogueServerFixture)
        Directory.CreateDirectory(IO.Path.Combine(Work, "C:", "garrevex"))
        Dim lines() As String = {"UserName=demo", "Password=demo123", "vrmdemo", "vrmpass", "VrmPath=C:\garrevex\"}
        File.WriteAllLines(IO.Path.Combine(Work, "C:", "garrevex", "conf.dat"), Array.ConvertAll(lines, Function(l) Enc.Encr(l, True)))
        Environment.CurrentDirectory = Work
        Globals.Branch = String.Empty
        Globals.StartUp()
        Main = New frmMain
        Run(Sub() Main.Show())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
        Environment.CurrentDirectory = Before
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>A step: once ready, its action runs (and may open a modal screen of its own).</summary>
    Private Class [Step]
        Public Ready As Func(Of Boolean)
        Public Act As Action
    End Class

    ''' <summary>A step for the open screen of type T.</summary>
    Private Shared Function OnForm(Of T As Form)(ByVal act As Action(Of T)) As [Step]
        Return New [Step] With {.Ready = Function() Application.OpenForms.OfType(Of T).Any(Function(f) f.Visible AndAlso f.Enabled),
                                .Act = Sub() act(Application.OpenForms.OfType(Of T).Last)}
    End Function

    ''' <summary>A click on a control that has no PerformClick (the tiles are check boxes).</summary>
    Private Shared Sub Press(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs start (which opens modal screens) while a timer works off the steps in order and
    ''' answers message boxes; fails when a step never came within the time.</summary>
    Private Sub Run(ByVal start As Action, ParamArray steps() As [Step])
        Dim queue As New Queue(Of [Step])(steps)
        Dim errors As New List(Of Exception)
        Dim until As Date = Date.Now.AddSeconds(60)
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.GetType.Name = "MessageBoxForm" Then
                                           Boxes.Add(f.Text & ": " & String.Join(" ", f.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))))
                                           f.DialogResult = Answer
                                           f.Close()
                                           Exit Sub
                                       End If
                                   Next
                                   If Date.Now > until Then
                                       ' Give up: the screens still open are closed so that start returns.
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                           If f.Modal Then f.Close()
                                       Next
                                       Exit Sub
                                   End If
                                   If queue.Count = 0 OrElse Not queue.Peek.Ready() Then Exit Sub
                                   Dim s As [Step] = queue.Dequeue
                                   ' Posted, so that this tick ends before a screen that the step
                                   ' opens runs its own modal loop (Mono fires no tick of a timer
                                   ' whose previous tick is still running).
                                   Main.BeginInvoke(Sub()
                                                        Try
                                                            s.Act()
                                                        Catch ex As Exception
                                                            errors.Add(ex)
                                                        End Try
                                                    End Sub)
                               End Sub
        timer.Start()
        Try
            start()
            Do While queue.Count > 0 AndAlso Date.Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        Finally
            timer.Dispose()
        End Try
        If errors.Count > 0 Then Throw New AggregateException(errors)
        Assert.Empty(queue)
    End Sub

    ''' <summary>A step for the open screen of that type.</summary>
    Private Shared Function OnScreen(ByVal type As Type, ByVal act As Action(Of Form)) As [Step]
        Return New [Step] With {.Ready = Function() Application.OpenForms.Cast(Of Form).Any(Function(f) type.IsInstanceOfType(f) AndAlso f.Visible AndAlso f.Enabled),
                                .Act = Sub() act(Application.OpenForms.Cast(Of Form).Last(Function(f) type.IsInstanceOfType(f)))}
    End Function

    ''' <summary>The errors that the program reported through E7000 (its error file).</summary>
    Private Function Errors() As String
        Dim file As String = IO.Path.Combine(Work, "C:", "garrevex", "ACerr" & Globals.Pcn & ".txt")
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), String.Empty)
    End Function

    <Fact>
    Public Sub EachTileOpensItsScreen()
        Dim tiles As New List(Of Tuple(Of String, Type, Boolean)) From {
            Tuple.Create("Tile1", GetType(frmWebBrowser), False), Tuple.Create("Tile2", GetType(FrmSecUpdateRpt), False),
            Tuple.Create("Tile3", GetType(frmWebBrowser), False),
            Tuple.Create("Tile6", GetType(frmWebBrowser), False), Tuple.Create("Tile7", GetType(frmSuppPref), True),
            Tuple.Create("Tile8", GetType(frmParamMaintenance), True), Tuple.Create("Tile9", GetType(frmWhatsNew), False),
            Tuple.Create("Tile10", GetType(frmCatNoteMtn), True), Tuple.Create("Tile11", GetType(frmUserGroupsNew), True),
            Tuple.Create("Tile12", GetType(frmUserCatDetails), True), Tuple.Create("Tile17", GetType(FrmSecUpdate), False),
            Tuple.Create("Tile18", GetType(frmProductGroups), False), Tuple.Create("Tile19", GetType(frmShortcutsSetup), True)}
        Dim opened As New List(Of String)
        Dim steps As New List(Of [Step])
        For Each t In tiles
            Dim tile = t
            steps.Add(OnForm(Of frmTiles)(Sub(f)
                                              Press(CType(f.GetType.GetProperty(tile.Item1, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).GetValue(f), Control))
                                              If tile.Item3 Then
                                                  f.txtPword.Text = "setup1"
                                                  f.cmdOK.PerformClick()
                                              End If
                                          End Sub))
            steps.Add(OnScreen(tile.Item2, Sub(f)
                                               opened.Add(tile.Item1 & ":" & f.GetType.Name & ":" & f.Text)
                                               f.Close()
                                           End Sub))
        Next
        steps.Add(OnForm(Of frmTiles)(Sub(f) Press(f.Tile4)))
        Run(Sub() Main.btnTiles.PerformClick(), steps.ToArray)
        Assert.Equal("", Errors())
        Assert.Equal(tiles.Count, opened.Count)
        Assert.Equal("", String.Join(vbLf, opened))
    End Sub
    ''' <summary>A step for Visual Basic's InputBox of that title: the answer typed, then OK.</summary>
    Private Shared Function OnInput(ByVal title As String, ByVal answer As String) As [Step]
        Return New [Step] With {.Ready = Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType Is GetType(Form) AndAlso f.Text = title AndAlso f.Visible),
                                .Act = Sub()
                                           Dim box As Form = Application.OpenForms.Cast(Of Form).Last(Function(f) f.GetType Is GetType(Form) AndAlso f.Text = title)
                                           box.Controls.OfType(Of TextBox).First.Text = answer
                                           box.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                       End Sub}
    End Function

    ''' <summary>The account's lines of a GetCustDatQ read (V=273: its product groups).</summary>
    Private Shared Function ServerLines(ByVal v As Integer) As List(Of String)
        Dim doc As New XmlDocument
        Globals.GetRemoteXML(Globals.MainUrl & "GetCustDatQ?UserName=demo&Password=" & Enc.Encr("demo123", False) & "&MAMc=DEMO01&V=" & v, doc)
        Return doc.GetElementsByTagName("AC").Cast(Of XmlNode).Select(Function(n) n.InnerText).ToList
    End Function

    ''' <summary>Opens the password-guarded tile's screen as the program does.</summary>
    Private Shared Function Tile(ByVal pick As Func(Of frmTiles, Control)) As [Step]
        Return OnForm(Of frmTiles)(Sub(f)
                                       Press(pick(f))
                                       f.txtPword.Text = "setup1"
                                       f.cmdOK.PerformClick()
                                   End Sub)
    End Function

    <Fact>
    Public Sub UserGroupIsCreatedChangedAndDeletedOnTheServer()
        Dim groups As New List(Of List(Of String))
        Dim find As Func(Of frmUserGroupsNew, Integer) = Function(f) Enumerable.Range(1, f.flxProdGrps.Rows.Count - 1).First(Function(r) CStr(f.flxProdGrps(r, "Product")) = "Workshop Kit")
        Run(Sub() Main.btnTiles.PerformClick(),
            Tile(Function(t) t.Tile11),
            OnForm(Of frmUserGroupsNew)(Sub(f) f.btnAddProdGrp.PerformClick()),
            OnInput("Product Group", "Workshop Kit"),
            OnForm(Of frmUserGroupsNew)(Sub(f)
                                            f.flxProdGrps.Row = find(f)
                                            f.btnAddSubGrp.PerformClick()
                                        End Sub),
            OnForm(Of frmUserSubGrpsNew)(Sub(f)
                                             f.flxGridSubGrpLst.Row = Enumerable.Range(1, f.flxGridSubGrpLst.Rows.Count - 1).First(Function(r) CStr(f.flxGridSubGrpLst(r, "Sub Product")) = "Oil Filter")
                                             f.btnAdd.PerformClick()
                                             f.cmdQuit.PerformClick()
                                         End Sub),
            OnForm(Of frmUserGroupsNew)(Sub(f)
                                            f.flxProdGrps.Row = find(f)
                                            f.flxSubGrp.Row = 1
                                            f.btnAddProdItem.PerformClick()
                                        End Sub),
            OnForm(Of frmUserGrpsProdsNew)(Sub(f)
                                               f.flxProdItems.Row = 1
                                               f.btnAdd.PerformClick()
                                               f.cmdQuit.PerformClick()
                                           End Sub),
            OnForm(Of frmUserGroupsNew)(Sub(f)
                                            f.cmdUpdate.PerformClick()
                                            groups.Add(ServerLines(273))
                                            ' Changed: moved to the top of the list.
                                            f.flxProdGrps.Row = find(f)
                                            Do While f.flxProdGrps.Row > 1
                                                f.btnMoveUp.PerformClick()
                                            Loop
                                            f.cmdUpdate.PerformClick()
                                            groups.Add(ServerLines(273))
                                            ' Deleted: left unticked.
                                            CType(f.flxProdGrps.Controls.OfType(Of CheckBox).First(Function(c) c.Name = "Workshop Kit"), CheckBox).Checked = False
                                            f.cmdUpdate.PerformClick()
                                            groups.Add(ServerLines(273))
                                            f.cmdQuit.PerformClick()
                                        End Sub),
            OnForm(Of frmTiles)(Sub(f) Press(f.Tile4)))
        Assert.Equal("", Errors())
        Assert.Contains(Boxes, Function(b) b.Contains("User groups have been updated."))
        Assert.Equal("Workshop Kit^Oil Filter^OILF^OILF-FL", groups(0).Last)
        Assert.StartsWith("Workshop Kit^", groups(1).First)
        Assert.DoesNotContain(groups(2), Function(l) l.StartsWith("Workshop Kit^"))
        Assert.Contains(groups(2), Function(l) l.StartsWith("Brake Pads^"))
    End Sub
    <Fact>
    Public Sub UserCatalogueLineIsSentListedAndDeleted()
        Dim listed As New List(Of String)
        Run(Sub() Main.btnTiles.PerformClick(),
            Tile(Function(t) t.Tile12),
            OnForm(Of frmUserCatDetails)(Sub(f)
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
                                             Dim row As Integer = Enumerable.Range(f.tdbList.Rows.Fixed, f.tdbList.Rows.Count - f.tdbList.Rows.Fixed).First(Function(r) CStr(f.tdbList(r, 9)) = "UP123")
                                             listed.Add(String.Join("|", Enumerable.Range(1, 8).Select(Function(c) CStr(f.tdbList(row, c)))))
                                             f.tdbList.Row = row
                                             f.tdbList.Rows(row).Selected = True
                                             Answer = DialogResult.Yes
                                             f.cmdDel.PerformClick()
                                             Answer = DialogResult.OK
                                             listed.Add(f.Label34.Text)
                                             f.cmdQuit.PerformClick()
                                             f.cmdQuit.PerformClick()
                                         End Sub),
            OnForm(Of frmTiles)(Sub(f) Press(f.Tile4)))
        Assert.Equal("", Errors())
        Assert.Contains(Boxes, Function(b) b.Contains("User Application update complete."))
        Assert.Equal("Applications Found : 1", listed(0))
        Assert.Equal("Applications Found : 0", listed(2))
    End Sub

    <Fact>
    Public Sub CatalogueNoteStatusIsChangedOnTheServer()
        Dim status As New List(Of String)
        Run(Sub() Main.btnTiles.PerformClick(),
            Tile(Function(t) t.Tile10),
            OnForm(Of frmCatNoteMtn)(Sub(f)
                                         f.cmdDisplay.PerformClick()
                                         status.Add(f.lblRecFnd.Text)
                                         f.TdbNotes.Row = f.TdbNotes.Rows.Fixed
                                         f.TdbNotes.Col = 7
                                         f.TdbNotes.StartEditing()
                                         f.TdbNotes.Editor.Text = "2"
                                         f.TdbNotes.FinishEditing()
                                         f.cmdUpdate.PerformClick()
                                         f.cmdDisplay.PerformClick()
                                         status.Add(CStr(f.TdbNotes(f.TdbNotes.Rows.Fixed, 7)) & "|" & CStr(f.TdbNotes(f.TdbNotes.Rows.Fixed, 12)))
                                         f.cmdQuit.PerformClick()
                                     End Sub),
            OnForm(Of frmTiles)(Sub(f) Press(f.Tile4)))
        Assert.Equal("", Errors())
        Assert.Contains(Boxes, Function(b) b.Contains("Catalogue notes complete."))
        Assert.Equal("Notes found : 1", status(0))
        Assert.StartsWith("2|", status(1))
    End Sub

    <Fact>
    Public Sub ShortcutsAreRestoredToTheDefaultsOnTheServer()
        Dim saved As New List(Of String)
        Run(Sub() Main.btnTiles.PerformClick(),
            Tile(Function(t) t.Tile19),
            OnForm(Of frmShortcutsSetup)(Sub(f)
                                             saved.Add(String.Join("|", f.tlpPreview.Controls.OfType(Of Button).Select(Function(b) b.Text)))
                                             Answer = DialogResult.Yes
                                             f.btnDefault.PerformClick()
                                             Answer = DialogResult.OK
                                             f.chkUseCustom.Checked = True
                                             f.btnUpdate.PerformClick()
                                             saved.Add(String.Join("|", ServerLines(297)))
                                             saved.Add(String.Join("|", ServerLines(294)))
                                             f.cmdQuit.PerformClick()
                                         End Sub),
            OnForm(Of frmTiles)(Sub(f) Press(f.Tile4)))
        Assert.Equal("", Errors())
        Assert.Contains(Boxes, Function(b) b.Contains("Update Complete."))
    End Sub
End Class
