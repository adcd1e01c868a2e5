Partial Class FormReportesAsis
    Inherits System.Windows.Forms.Form


End Class
