''' <summary>
''' Holds an access time window: code, description, a from and to value and seven weekday switches,
''' with a String Operacion and a Cambio flag.
''' </summary>
Public Class cHorarioAccesos
    Public idHorario As Long
    Public Codigo As String
    Public Descripcion As String
    Public HoraDesde As Long
    Public HoraHasta As Long
    Public Lunes As Boolean
    Public Martes As Boolean
    Public Miercoles As Boolean
    Public Jueves As Boolean
    Public Viernes As Boolean
    Public Sabado As Boolean
    Public Domingo As Boolean
    Public Operacion As String
    Public Cambio As Boolean
End Class
