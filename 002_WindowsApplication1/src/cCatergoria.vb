''' <summary>
''' Holds one category with one String per control, from ControlAusencia to ControlFranco, plus an
''' Integer Operacion and a Cambio flag.
''' </summary>
Public Class cCatergoria
    Public IDCategoria As Long
    Public Descripcion As String
    Public ControlAusencia As String
    Public ControlTarde As String
    Public ControlAnticipado As String
    Public ControlPSP As String
    Public ControlPausa As String
    Public ControlPausaHorario As String
    Public ControlFeriado As String
    Public ControlFranco As String

    Public Operacion As Integer
    Public Cambio As Boolean
End Class
