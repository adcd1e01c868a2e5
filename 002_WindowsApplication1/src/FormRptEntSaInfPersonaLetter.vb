''' <summary>
''' Declares a public class with no members in its body, so it adds no state or logic.
''' </summary>
Public Class FormRptEntSaInfPersonaLetter

End Class
