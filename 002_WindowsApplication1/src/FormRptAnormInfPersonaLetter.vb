''' <summary>
''' Declares a public class with an empty body, adding no members, state or behavior here.
''' </summary>
Public Class FormRptAnormInfPersonaLetter

End Class
