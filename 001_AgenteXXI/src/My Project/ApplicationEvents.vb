Namespace My

    Partial Friend Class MyApplication

        ' The agent reads and writes dates as dd/MM/yyyy (clock records, IsDate checks), the
        ' format of its Spanish regional settings, whatever the machine's own culture is.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ChangeCulture("es-AR")
        End Sub

    End Class

End Namespace
