''' <summary>
''' Describes a scheduled report dispatch: two day-of-month slots, seven weekday switches, a send
''' hour, a day range, a template id, a mail address and the last send. inicializarEnvio sets the
''' numeric fields to -1, except horaEnvio, which gets 9999. It also clears the switches and
''' strings. AplicarMesAnterior changes diasDesde and diasHasta only when mesAnterior is True, so it
''' has to run after that flag is set.
''' </summary>
Public Class cEnvioReporte

    Public operacion As Integer
    Public cambio As Boolean

    Public idEnvio As Long
    Public Descripcion As String
    Public mesAnterior As Boolean
    Public diaEnvio1 As Integer
    Public diaEnvio2 As Integer
    Public lunes As Boolean
    Public martes As Boolean
    Public miercoles As Boolean
    Public jueves As Boolean
    Public viernes As Boolean
    Public sabado As Boolean
    Public domingo As Boolean
    Public diasDesde As Integer
    Public diasHasta As Integer
    Public plantilla As Long
    Public horaEnvio As Integer

    Public email As String
    Public ultimoEnvio As String

    Sub inicializarEnvio()
        Me.operacion = tVIEW
        Me.cambio = False
        Me.idEnvio = -1
        Me.mesAnterior = False
        Me.diaEnvio1 = -1
        Me.diaEnvio2 = -1
        Me.lunes = False
        Me.martes = False
        Me.miercoles = False
        Me.jueves = False
        Me.viernes = False
        Me.sabado = False
        Me.domingo = False
        Me.diasDesde = -1
        Me.diasHasta = -1
        Me.plantilla = -1
        Me.horaEnvio = 9999
        Me.ultimoEnvio = ""
        Me.email = ""
    End Sub

    ''' <summary>
    ''' Sets diasDesde to the length of the month before the current one and diasHasta to 1. For
    ''' example, running in May gives 30 (April) and running in January gives 31 (December).
    ''' </summary>
    Sub AplicarMesAnterior()
        Dim mes As Integer = Now.Month
        Dim ano As Integer = Now.Year

        If Me.mesAnterior Then
            Select Case mes
                Case 1, 2, 4, 6, 8, 9, 11
                    Me.diasDesde = 31
                    Me.diasHasta = 1
                ' In March the year decides February's length: a year divisible by 4 gives 29, any
                ' other gives 28.
                Case 3
                    If ano Mod 4 = 0 Then
                        Me.diasDesde = 29
                        Me.diasHasta = 1
                    Else
                        Me.diasDesde = 28
                        Me.diasHasta = 1
                    End If
                Case 5, 7, 10, 12
                    Me.diasDesde = 30
                    Me.diasHasta = 1
                Case Else
                    Return
            End Select

        End If
    End Sub
End Class
