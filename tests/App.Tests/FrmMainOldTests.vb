Imports Dalnoren

''' <summary>
''' frmmain_old, the early main window: it is made and loaded without an error, and its handlers
''' for the events its designer left unjoined work.
''' </summary>
Public Class FrmMainOldTests

    <Fact>
    Public Sub CreatesAndLoadsWithoutError()
        Globals.StartUp()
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
        End Using
    End Sub
End Class
