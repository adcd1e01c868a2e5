Namespace My

    Partial Friend Class MyApplication

        ' The program reads and writes dates as dd/MM/yyyy and times as HH:mm at fixed places
        ' (CStr(Now), the date inputs' text), the format of its Argentine regional settings,
        ' whatever the machine's own culture is.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ChangeCulture("es-AR")
            Culture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Culture.DateTimeFormat.LongTimePattern = "HH:mm:ss"
        End Sub

    End Class

End Namespace
