''' <summary>
''' Holds a group's id, code, description, Operacion and change flag.
''' </summary>
Public Class cGrupo
    Public IDGrupo As Long
    Public Codigo As String
    Public Descripcion As String
    Public Operacion As Integer
    Public cambio As Boolean
End Class
