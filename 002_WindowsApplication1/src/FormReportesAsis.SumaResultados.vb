' Combines two cResultado attendance results into one by adding each numeric total of the second
' (hour, value, day and premium fields) onto the first, then adding their export concept values
' position by position. Part of the FormReportesAsis form.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ADODB
Imports r4nd_class
Partial Public Class FormReportesAsis
    Inherits System.Windows.Forms.Form


    Function fSumarResultados(ByRef oResultado1 As cResultado, ByRef oResultado2 As cResultado) As cResultado
        Dim oResultadoFinal As New cResultado
        oResultadoFinal.lConceptosExpo = New List(Of cConceptoExpo)
        ' The result starts from oResultado1's values, so each addition below puts oResultado2's
        ' amount on top of oResultado1's; for example, hNormales of 8 and 6 gives 14.
        oResultadoFinal = oResultado1
        oResultadoFinal.hAnticipado += oResultado2.hAnticipado
        oResultadoFinal.hAusente += oResultado2.hAusente
        oResultadoFinal.hExtrasId3 += oResultado2.hExtrasId3
        oResultadoFinal.hExtrasId4 += oResultado2.hExtrasId4
        oResultadoFinal.hExtrasId5 += oResultado2.hExtrasId5
        oResultadoFinal.hFeriado += oResultado2.hFeriado
        oResultadoFinal.hNormales += oResultado2.hNormales
        oResultadoFinal.hPausa += oResultado2.hPausa
        oResultadoFinal.hPausaExceso += oResultado2.hPausaExceso
        oResultadoFinal.hPosibles += oResultado2.hPosibles
        oResultadoFinal.hReales += oResultado2.hReales
        oResultadoFinal.hTarde += oResultado2.hTarde

        oResultadoFinal.vAnticipado += oResultado2.vAnticipado
        oResultadoFinal.vPausaExceso += oResultado2.vPausaExceso
        oResultadoFinal.vPausaFueraHora += oResultado2.vPausaFueraHora
        oResultadoFinal.vTarde += oResultado2.vTarde

        oResultadoFinal.dAusente += oResultado2.dAusente
        oResultadoFinal.dTrabajados += oResultado2.dTrabajados

        oResultadoFinal.hNocturnas += oResultado2.hNocturnas
        oResultadoFinal.dFeriados += oResultado2.dFeriados
        oResultadoFinal.hNocturnasExtrasId3 += oResultado2.hNocturnasExtrasId3
        oResultadoFinal.hNocturnasExtrasId4 += oResultado2.hNocturnasExtrasId4
        oResultadoFinal.hNocturnasExtrasId5 += oResultado2.hNocturnasExtrasId5
        oResultadoFinal.hNocturnasNormales += oResultado2.hNocturnasNormales
        oResultadoFinal.hFeriadoNocturnas += oResultado2.hFeriadoNocturnas
        oResultadoFinal.hDescuento += oResultado2.hDescuento
        oResultadoFinal.cPremio += oResultado2.cPremio

        Dim j As Integer
        ' The loop bound comes from the first result's list and items are matched by index, so
        ' oResultado2.lConceptosExpo must have at least as many entries in the same order, or
        ' indexing throws; values 2,3 plus 1,4 give 3,7.
        For j = 0 To oResultadoFinal.lConceptosExpo.Count - 1
            oResultadoFinal.lConceptosExpo(j).valor += oResultado2.lConceptosExpo(j).valor
        Next

        ' The concept list in the returned result holds the summed values.
        Return oResultadoFinal
    End Function

End Class
