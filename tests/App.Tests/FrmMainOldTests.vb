Imports Dalnoren

''' <summary>
''' frmmain_old, the early main window, beside frmMain signed in as demo: it is made and loaded
''' without an error, and its handlers for the events its designer left unjoined work.
''' </summary>
<Collection("CatalogueServer")>
Public Class FrmMainOldTests
    Implements IDisposable

    Public Sub New(ByVal server As CatalogueServerFixture)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MainWindow.Stop()
    End Sub

    <Fact>
    Public Sub CreatesAndLoadsWithoutError()
        Dim main = Start()
        ' The program's error handler (E7000) reports every caught error on the error output.
        Dim errors As New StringWriter
        Dim original As TextWriter = Console.Error
        Console.SetError(errors)
        Using frm As New frmmain_old
            Try
                frm.Show()
                Application.DoEvents()
            Finally
                Console.SetError(original)
            End Try
            Assert.True(frm.Visible)
            Assert.DoesNotContain("E7000", errors.ToString)
            ' lstSubGrp's double-click adds its sub-group to the multi-product list, lstMulti's removes it.
            frm.lstSubGrp.Items.Add("Front Pads")
            frm.lstSubGrp.SelectedIndex = 0
            GetType(frmmain_old).GetMethod("lstSubGrp_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.lstSubGrp, EventArgs.Empty})
            Assert.Equal(1, frm.lstMulti.Items.Count)
            frm.lstMulti.SelectedIndex = 0
            GetType(frmmain_old).GetMethod("lstMulti_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.lstMulti, EventArgs.Empty})
            Assert.Equal(0, frm.lstMulti.Items.Count)
            ' The product groups drop down on hover, the car list on F4, each with the account's lists.
            Raise(frm.ddlProdGrp, "OnMouseHover", EventArgs.Empty)
            Raise(frm.ddCarList, "OnKeyDown", New KeyEventArgs(Keys.F4))
            Dim lists = Application.OpenForms.OfType(Of C1.Win.C1Input.DropDownForm).Where(Function(f) f.Visible).ToList
            Assert.Contains("Brake Pads", lists.OfType(Of DropDown.PartsList).Single.PrtsCatList.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
            Assert.Contains("FORD", lists.OfType(Of CarList).Single.lstMake.Items.Cast(Of String))
            lists.ForEach(Sub(f) f.Dispose())
        End Using
        main.Dispose()
    End Sub
End Class
