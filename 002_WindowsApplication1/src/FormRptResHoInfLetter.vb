''' <summary>
''' Declares a public class with nothing in its body, so it defines no fields or methods here.
''' </summary>
Public Class FormRptResHoInfLetter

End Class
