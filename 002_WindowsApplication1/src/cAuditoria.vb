''' <summary>
''' Holds one audit record: user id, date, function, operation, and before and after text.
''' </summary>
Public Class cAuditoria
    Public Usuario As Long
    Public Fecha As Date
    Public Funcion As String
    Public Antes As String
    Public Despues As String
    Public Operacion As String
End Class
