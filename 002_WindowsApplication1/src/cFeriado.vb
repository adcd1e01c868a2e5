''' <summary>
''' Holds one holiday: id, the date in two text forms, description, S/N pay flags, a CruzaDia flag
''' and four hour counts. Inicializar stamps today's date into both forms and sets PagaHsNormales to
''' "N", PagaHsFeriado and CruzaDia to "S" and the counts to 0.
''' </summary>
Public Class cFeriado
    Public IDFeriado As Long
    Public Fecha As String
    Public FechaStr As String
    Public Descripcion As String
    Public PagaHsNormales As String
    Public PagaHsFeriado As String
    Public Operacion As Integer
    Public Cambio As Boolean

    Public CruzaDia As String

    Public hFeriado As Integer
    Public hFeriadoNocturnas As Integer

    Public hComienzo As Integer
    Public hFin As Integer

    Sub Inicializar()

        Me.IDFeriado = -1
        Me.Fecha = Format(Now, "dd/MM/yyyy")
        Me.FechaStr = Format(Now, "yyyyMMdd")
        Me.Descripcion = ""
        Me.PagaHsNormales = "N"
        Me.PagaHsFeriado = "S"
        Me.Operacion = tVIEW
        Me.Cambio = False
        Me.CruzaDia = "S"
        Me.hFeriado = 0 'horas que paga el feriado
        Me.hFeriadoNocturnas = 0
        Me.hComienzo = 0
        Me.hFin = 0
    End Sub

End Class
