''' <summary>
''' Declares the class with an empty body that defines no members.
''' </summary>
Public Class formRptEntSaInfPersona   

End Class
