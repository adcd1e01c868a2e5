''' <summary>
''' Declares a public class with an empty body, defining no data or methods here.
''' </summary>
Public Class FormRptResHoInfF22

End Class
