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
End Class
