''' <summary>
''' Declares a public class whose empty body gives it no fields, methods or shared state here.
''' </summary>
Public Class FormRptExpoLetter

End Class
