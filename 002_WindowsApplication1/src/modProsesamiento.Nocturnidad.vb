' Splits a worked time span, given as integer start and end on a scale where 1440 is one day's
' end, into night, Saturday or Sunday, and holiday portions. Each calculation clips the span to a
' window and counts the overlap. fCalcularNocturnidad is the shared core: the Saturday, Sunday and
' holiday functions clip first and then pass the clipped span to it, so their night figure is
' always a part of their total.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Module modProsesamiento


    ''' <summary>
    ''' Adds two overlaps: the span against the night window, and the span against that same window
    ''' moved back 1440, which covers a night that began the previous day. Example with a window of
    ''' 1320 to 1800 and a span of 0 to 480: the first overlap is empty, the shifted window is -120
    ''' to 360, so the result is 360.
    ''' </summary>
    Public Function fCalcularNocturnidad(ByVal iDesde As Integer, ByVal iHasta As Integer, ByVal oAsistenciaCfg As cAsistenciaCFG) As Integer
        Dim intHoraHastaAnterior, intHoraDesdeAnterior As Integer
        Dim vTotal As Integer = 0
        Dim intDesdeInical As Integer = iDesde

        'CALCULO NOCTURNIDAD 
        If oAsistenciaCfg.Nocturnas And iHasta >= oAsistenciaCfg.NocturnasDesde And iDesde <= oAsistenciaCfg.NocturnasHasta Then
            If oAsistenciaCfg.NocturnasDesde > iDesde Then
                iDesde = oAsistenciaCfg.NocturnasDesde
            End If
            If oAsistenciaCfg.NocturnasHasta < iHasta Then
                iHasta = oAsistenciaCfg.NocturnasHasta
            End If

            If iHasta >= iDesde Then
                vTotal = iHasta - iDesde 'CALCULAMOS HORAS NOCTURNAS
            End If
        End If

        ' Only iDesde is restored here; iHasta keeps any clipping done by the first check.
        iDesde = intDesdeInical
        If oAsistenciaCfg.Nocturnas And iHasta >= iDesde And oAsistenciaCfg.NocturnasHasta > 1440 Then
            intHoraHastaAnterior = oAsistenciaCfg.NocturnasHasta - 1440
            intHoraDesdeAnterior = oAsistenciaCfg.NocturnasDesde - 1440
            If intHoraDesdeAnterior > iDesde Then
                iDesde = intHoraDesdeAnterior
            End If
            If intHoraHastaAnterior < iHasta Then
                iHasta = intHoraHastaAnterior
            End If
            If iHasta >= iDesde Then
                vTotal = vTotal + (iHasta - iDesde) 'CALCULAMOS HORAS NOCTURNAS
            End If

        End If

        fCalcularNocturnidad = vTotal
    End Function
    Public Function fCalcularSabadoIngles(ByVal iDesde As Integer, ByVal iHasta As Integer, ByVal oAsistenciaCfg As cAsistenciaCFG, ByVal sFecha As String) As cSabadoIngles
        Dim oSabadoIngles As New cSabadoIngles
        oSabadoIngles.iTotal = 0
        oSabadoIngles.iTotalNocturno = 0
        ' sFecha is read as yyyyMMdd and its year, month and day parts are passed to DateSerial.
        Dim dtFecha As Date = DateSerial(CInt(Mid(sFecha, 1, 4)), CInt(Mid(sFecha, 5, 2)), CInt(Mid(sFecha, 7, 2)))

        ' On a Saturday only the time from SabadoInglesInicio onward counts, with no upper limit.
        ' On a Sunday the whole span counts up to 1440. On any other day both totals stay 0.
        If dtFecha.DayOfWeek = DayOfWeek.Saturday Then

            If iHasta >= oAsistenciaCfg.SabadoInglesInicio Then

                If oAsistenciaCfg.SabadoInglesInicio > iDesde Then
                    iDesde = oAsistenciaCfg.SabadoInglesInicio
                End If
                If iHasta >= iDesde Then
                    oSabadoIngles.iTotal = iHasta - iDesde
                    oSabadoIngles.iTotalNocturno = fCalcularNocturnidad(iDesde, iHasta, oAsistenciaCfg)
                End If

            End If
        ElseIf dtFecha.DayOfWeek = DayOfWeek.Sunday Then

            If iHasta >= iDesde Then
                If iHasta > 1440 Then
                    iHasta = 1440
                End If
                oSabadoIngles.iTotal = iHasta - iDesde
                oSabadoIngles.iTotalNocturno = fCalcularNocturnidad(iDesde, iHasta, oAsistenciaCfg)
            End If
        End If

        fCalcularSabadoIngles = oSabadoIngles
    End Function
    ''' <summary>
    ''' Clips the span to the holiday's hComienzo to hFin window. The night portion uses the global
    ''' configuration, not a parameter.
    ''' </summary>
    Public Function fCalcularFeriado(ByVal iDesde As Integer, ByVal iHasta As Integer, ByVal auxFeriado As cFeriado) As cFeriado
        Dim oFeriado As New cFeriado
        oFeriado = auxFeriado
        oFeriado.hFeriado = 0
        oFeriado.hFeriadoNocturnas = 0

        If iHasta >= oFeriado.hComienzo Then
            If oFeriado.hComienzo > iDesde Then
                iDesde = oFeriado.hComienzo
            End If
            If oFeriado.hFin < iHasta Then
                iHasta = oFeriado.hFin
            End If

            If iHasta >= iDesde Then
                oFeriado.hFeriado = iHasta - iDesde

                'NOCTURNAS FERIADO
                oFeriado.hFeriadoNocturnas = fCalcularNocturnidad(iDesde, iHasta, WindowsApplication1.General.oAsistenciaCFG)
            End If
        End If
        fCalcularFeriado = oFeriado
    End Function
End Module
