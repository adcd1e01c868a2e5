''' <summary>
''' Declares a public class whose body holds nothing, so it defines no fields or methods here.
''' </summary>
Public Class FormRptEntSaInfFechaLetter

End Class
