''' <summary>
''' Holds a protection key's serial, three Boolean product flags, a date, the Modulo and Legajos
''' counts and a product string.
''' </summary>
Public Class cLlaveProteccion
    Public Serie As String
    Public AsisXXI As Boolean
    Public F22net As Boolean
    Public ChekinXXI As Boolean
    Public Fecha As String
    Public Modulo As Integer
    Public Legajos As Integer
    Public sProducto As String
End Class
