''' <summary>
''' Declares a public class; its body holds no members, so it adds no state or behaviour.
''' </summary>
Public Class FormRptFichaInfF22

End Class
