Namespace My

    Partial Friend Class MyApplication

        ' Before frmMain is made: the forms' fields and the start read what Globals.StartUp sets.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Global.Dalnoren.Globals.StartUp()
        End Sub

    End Class

End Namespace
