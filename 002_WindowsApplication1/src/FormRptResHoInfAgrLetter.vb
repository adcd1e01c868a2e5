''' <summary>
''' Declares a public class whose body is empty, adding no members or call order to follow.
''' </summary>
Public Class FormRptResHoInfAgrLetter

End Class
