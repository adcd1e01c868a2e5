''' <summary>
''' Declares a public class whose body is empty, so this declaration adds no fields, methods or
''' state.
''' </summary>
Public Class FormRptAnormInfFechaLetter

End Class
