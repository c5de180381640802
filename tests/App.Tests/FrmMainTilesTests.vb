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

    Public Sub New(ByVal server As CatalogueServerFixture)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MainWindow.Stop()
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
End Class
