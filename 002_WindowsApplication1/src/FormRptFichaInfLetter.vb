''' <summary>
''' Declares a public class with an empty body, so this declaration carries no data or behavior.
''' </summary>
Public Class FormRptFichaInfLetter

End Class
