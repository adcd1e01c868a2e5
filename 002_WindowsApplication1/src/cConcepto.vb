''' <summary>
''' Holds one concept: id, code, label, the UL and TOL integers, export text and a change flag.
''' </summary>
Public Class cConcepto
    Public ID As Long
    Public Codigo As String
    Public Etiqueta As String
    Public UL As Integer
    Public TOL As Integer
    Public Expo As String
    Public Cambio As Boolean
End Class
