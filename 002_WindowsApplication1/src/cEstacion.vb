''' <summary>
''' Holds a station's id and description with Cambio and Operacion flags.
''' </summary>
Public Class cEstacion
    Public IDEstacion As Long
    Public Descripcion As String
    Public Cambio As Boolean
    Public Operacion As Integer
End Class
