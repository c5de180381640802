Imports Dalnoren

''' <summary>
''' frmmain_old, the early main window: it is made and loaded without an error, and its handlers
''' for the events its designer left unjoined work.
''' </summary>
Public Class FrmMainOldTests

    <Fact>
    Public Sub CreatesAndLoadsWithoutError()
        Globals.StartUp()
        Using frm As New frmmain_old
            frm.Show()
            Application.DoEvents()
            Assert.True(frm.Visible)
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
