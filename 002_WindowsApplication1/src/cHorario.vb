''' <summary>
''' Holds one schedule: code, description, Calculo and Tipo strings, four tolerances, two pause
''' options, fixed hours and its cJornada rows. Jornadas stays Nothing until assigned, because the
''' class has no initializer.
''' </summary>
Public Class cHorario
    Public idHorario As Long
    Public Codigo As String
    Public Descripcion As String
    Public Calculo As String
    Public Tipo As String
    Public TolE1 As Integer
    Public TolE2 As Integer
    Public TolS1 As Integer
    Public TolS2 As Integer
    Public PausaDdescontar As String
    Public PausaPagaExtras As String
    Public HorasFijas As Integer

    Public Jornadas As List(Of cJornada)

    Public Operacion As Integer
    Public Cambio As Boolean
End Class
