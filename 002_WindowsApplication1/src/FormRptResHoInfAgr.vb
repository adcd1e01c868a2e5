''' <summary>
''' Declares a public class that holds no members, state or logic.
''' </summary>
Public Class FormRptResHoInfAgr

End Class
