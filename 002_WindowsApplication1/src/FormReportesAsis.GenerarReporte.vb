Partial Public Class FormReportesAsis
    Inherits System.Windows.Forms.Form

    ' The person columns that every report table of this screen starts with, and the day counts
    ' and minutes of a result that the daily tables keep and the summary adds up.
    Private Const sPERSONARPT As String = "idpersona, legajo, apynom, cuil, agrupacion1, agrupacion2, agrupacion3, categoria"
    Private Const sHORASRPT As String = "dtrabajados, dausente, hposibles, hreales, hnormales, hnocturnas, hnocnormales, hextras3, hextras4, hextras5, " &
        "hnocextras3, hnocextras4, hnocextras5, hferiado, hnocferiado, hpausa, htarde, hanticipado, hausente, hdescuento"

    ''' <summary>
    ''' Takes the screen's choices into oFiltro (the report type is already there, set by its
    ''' button), selects the results of the range that match them, runs the routine of the report
    ''' type, which fills its table in reportes.mdb or writes the export file, and shows its report.
    ''' </summary>
    Private Sub btnReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Dim sSQL As String
        Dim sPersona() As String
        Dim fReporte As Form = Nothing

        lblProcesando.Visible = True
        imgProcesando.Visible = True
        Panel1.Enabled = False
        btnSalir.Enabled = False

        oFiltro.Desde = Format(dtiDesde.Value, "yyyyMMdd")
        oFiltro.Hasta = Format(dtiHasta.Value, "yyyyMMdd")
        oFiltro.Agrupacion1 = cbAgrupacion1.Text
        oFiltro.Agrupacion2 = cbAgrupacion2.Text
        oFiltro.Agrupacion3 = cbAgrupacion3.Text
        oFiltro.Categoria = cbCategoria.Text
        oFiltro.Persona = -1
        oFiltro.apellido = ""
        oFiltro.Nombre = ""
        ' The persons list shows "apellido, nombre".
        If cbPersonas.Text.Length > 0 Then
            sPersona = cbPersonas.Text.Split(",")
            oFiltro.apellido = sPersona(0)
            oFiltro.Nombre = Trim(Mid(cbPersonas.Text, sPersona(0).Length + 2))
            oFiltro.Persona = If(fValorConsulta(oCNX, "select idpersona from personas where per_apellido = ? and per_nombre = ?", oFiltro.apellido, oFiltro.Nombre), -1)
        End If
        oFiltro.AgrupadoPor = cbAgrupadoPor.Text
        oFiltro.Orden = cbOrden.Text
        oFiltro.TotalParcial = chkTotalParcial.Checked
        oFiltro.SaltoPagina = chkSaltoPagina.Checked
        oFiltro.HojaLetter = chkLetter.Checked
        oFiltro.FormatoSimple = chkFormatoSimple.Checked
        oFiltro.FormatoAsisPro = chkFormatoAsisPro.Checked
        oFiltro.FormatoHoras = cbFormatoHoras.Text
        oFiltro.FormatoExpo = cbFormatoExpo.Text
        oFiltro.TipoExpo = cbDetalleExpo.Text
        oFiltro.AgruparExpo = chkAgruparExpo.Checked
        oFiltro.ExpoArchivo = chkExportarArchivo.Checked
        oFiltro.ExpoPantalla = chkPantalla.Checked
        oFiltro.ArchivoExpo = txtSSJJArchivoDestino.Text
        oFiltro.FichaInfNoc = chkFichaInfNoc.Checked
        oFiltro.FichaInfPausas = chkFichaInfPausas.Checked
        oFiltro.ResHoInfReducido = chkResHoInfReducido.Checked
        oFiltro.ResHoInfHelio = chkHelio.Checked
        oFiltro.personasConHorario = chkConHorario.Checked
        oFiltro.personasConFichadas = chkConFichadas.Checked
        oFiltro.Anormalidad = cbAnormalidad.Text
        oFiltro.Justificacion = fBuscarJustificacion(-1, cbJustificacion.Text, oCNX).IDJustificacion
        ' Only the absenteeism report shows the list of justifications to detail.
        oFiltro.listaJustificaciones = New List(Of cJustificacion)
        If lvJustificaciones.Visible Then
            For Each oItem As ListViewItem In lvJustificaciones.SelectedItems
                oFiltro.listaJustificaciones.Add(fBuscarJustificacion(-1, oItem.Text, oCNX))
            Next
        End If

        If chkPlantilla.Checked And txtPlantilla.Text.Length > 0 Then
            oFiltro.plantilla = txtPlantilla.Text
            fGrabarPlantilla(oFiltro, oCNX)
        End If

        sSQL = fComandoResultados(oFiltro, oCNX)

        Select Case oFiltro.TipoReporte
            Case tENTSAINF
                pRptFichaInf(sSQL, oFiltro, oCNX, "rptentsainf")
                If oFiltro.AgrupadoPor = tPER And oFiltro.HojaLetter Then
                    fReporte = FormRptEntSaInfPersonaLetter
                ElseIf oFiltro.AgrupadoPor = tPER Then
                    fReporte = formRptEntSaInfPersona
                ElseIf oFiltro.HojaLetter Then
                    fReporte = FormRptEntSaInfFechaLetter
                Else
                    fReporte = FormRptEntSaInfFecha
                End If
            Case tANORMINF
                pRptAnormInfF22(sSQL, oFiltro, oCNX)
                If oFiltro.FormatoAsisPro Then
                    fReporte = formRptAnormInfSinAgruparF22
                ElseIf oFiltro.FormatoSimple Then
                    fReporte = FormRptAnormInfFechaF22
                ElseIf oFiltro.AgrupadoPor = tPER And oFiltro.HojaLetter Then
                    fReporte = FormRptAnormInfPersonaLetter
                ElseIf oFiltro.AgrupadoPor = tPER Then
                    fReporte = FormRptAnormInf
                ElseIf oFiltro.HojaLetter Then
                    fReporte = FormRptAnormInfFechaLetter
                Else
                    fReporte = FormRptAnormInfFecha
                End If
            Case tRESHOINF
                pRptResHoInf(sSQL, oFiltro, oCNX)
                If oFiltro.ResHoInfReducido Then
                    fReporte = formRptResHoInfReducido
                ElseIf sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then
                    fReporte = FormRptResHoInfF22
                ElseIf oFiltro.AgrupadoPor <> "Sin Agrupar" And oFiltro.HojaLetter Then
                    fReporte = FormRptResHoInfAgrLetter
                ElseIf oFiltro.AgrupadoPor <> "Sin Agrupar" Then
                    fReporte = FormRptResHoInfAgr
                ElseIf oFiltro.HojaLetter Then
                    fReporte = FormRptResHoInfLetter
                Else
                    fReporte = formRptResHoInf
                End If
            Case tFICHAINF
                pRptFichaInf(sSQL, oFiltro, oCNX, "rptfichainf")
                If oFiltro.FichaInfNoc Then
                    fReporte = FormRptFichaInfNoc
                ElseIf oFiltro.FichaInfPausas Then
                    fReporte = FormRptFichaInfPausa
                ElseIf sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then
                    fReporte = FormRptFichaInfF22
                ElseIf oFiltro.TotalParcial And oFiltro.HojaLetter Then
                    fReporte = FormRptFichaInfWeekLetter
                ElseIf oFiltro.TotalParcial Then
                    fReporte = FormRptFichaInfWeek
                ElseIf oFiltro.HojaLetter Then
                    fReporte = FormRptFichaInfLetter
                Else
                    fReporte = FormRptFichaInf
                End If
            Case tSSJJ
                pExpoSSJJ(sSQL, oFiltro, oCNX)
                If oFiltro.ExpoPantalla And oFiltro.HojaLetter Then
                    fReporte = FormRptExpoLetter
                ElseIf oFiltro.ExpoPantalla Then
                    fReporte = FormExpoSSJJ
                End If
            Case tHSEF
                pRptHsEntFic(sSQL, oFiltro, oCNX)
                fReporte = FormRptHsEntFic
            Case tEstJus, tPRESENTISMO
                If oFiltro.TipoReporte = tEstJus And chkDetalladoPorPersona.Checked Then
                    pRptEstadisticaDetallePersona(sSQL, oFiltro, oCNX)
                    pExcelEstadisticaDetallada()
                Else
                    pRptEstadistica(sSQL, oFiltro, oCNX)
                    fReporte = formRptEstadistica
                End If
        End Select

        If fReporte IsNot Nothing Then pMostrarReporte(fReporte)

        lblProcesando.Visible = False
        imgProcesando.Visible = False
        Panel1.Enabled = True
        btnSalir.Enabled = True
    End Sub

    ''' <summary>
    ''' The conditions of the daily anomalies report: the chosen anomaly and justification in any
    ''' of the four slots of the day (entry 1, exit 1, entry 2, exit 2, with justifications 1 to 4)
    ''' and the anomaly state: F a slot with an anomaly and no justification, C any anomaly, S none.
    ''' </summary>
    Private Function fFiltroAnormalidades(ByVal pFiltro As cFiltroReporte) As String
        Dim aSlots() As String = {"e1", "s1", "e2", "s2"}
        Dim sAnormalidad As String = fCodigoAnormalidad(pFiltro.Anormalidad)
        Dim sFiltro As String = ""
        Dim sTipo, sJustificacion, sFalta, sCon As String
        sTipo = "" : sJustificacion = "" : sFalta = "" : sCon = ""

        For i As Integer = 0 To 3
            sTipo &= " or r.res_anor" & aSlots(i) & " = '" & sAnormalidad & "'"
            sJustificacion &= " or r.res_justificacion" & (i + 1) & " = " & pFiltro.Justificacion
            sFalta &= " or (r.res_anor" & aSlots(i) & " <> '' and r.res_justificacion" & (i + 1) & " <= 0)"
            sCon &= " or r.res_anor" & aSlots(i) & " <> ''"
        Next

        If sAnormalidad.Length > 0 Then sFiltro &= " and (" & Mid(sTipo, 5) & ")"
        If pFiltro.Justificacion > 0 Then sFiltro &= " and (" & Mid(sJustificacion, 5) & ")"
        If pFiltro.FaltaJustificar = "F" Then sFiltro &= " and (" & Mid(sFalta, 5) & ")"
        If pFiltro.FaltaJustificar = "C" Then sFiltro &= " and (" & Mid(sCon, 5) & ")"
        If pFiltro.FaltaJustificar = "S" Then sFiltro &= " and not (" & Mid(sCon, 5) & ")"
        Return sFiltro
    End Function

    ''' <summary>
    ''' Points the form's report at the reportes.mdb just filled, puts the date range in its first
    ''' two formula fields, as the access reports do, and shows it until it is closed.
    ''' </summary>
    Private Sub pMostrarReporte(ByVal fReporte As Form)
        Dim visor As CrystalDecisions.Windows.Forms.CrystalReportViewer = fReporte.Controls(0)
        Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = visor.ReportSource

        rpt.DataSourceConnections(0).SetConnection(My.Application.Info.DirectoryPath & "\reportes.mdb", "", False)
        rpt.DataDefinition.FormulaFields(0).Text = "'" & fFechaIntStr(oFiltro.Desde) & "'"
        rpt.DataDefinition.FormulaFields(1).Text = "'" & fFechaIntStr(oFiltro.Hasta) & "'"
        visor.RefreshReport()
        fReporte.ShowDialog()
    End Sub

    ''' <summary>A command on reportes.mdb, the report work file beside the program, opened.</summary>
    Private Function fComandoRpt() As OleDb.OleDbCommand
        Dim cnxRpt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\reportes.mdb;")
        cnxRpt.Open()
        Return New OleDb.OleDbCommand("", cnxRpt)
    End Function

    ''' <summary>
    ''' One row of a report table: the person columns (sPERSONARPT) from the row of the results'
    ''' select, then the values for the table's other columns, in the order of sColumnas.
    ''' </summary>
    Private Sub pInsertarRpt(ByVal cmdRpt As OleDb.OleDbCommand, ByVal sTabla As String, ByVal sColumnas As String, ByVal dr As OleDb.OleDbDataReader, ByVal ParamArray aValores() As Object)
        Dim aFila As New List(Of Object) From {dr("res_idpersona"), dr("per_legajo").ToString, dr("per_apellido").ToString & ", " & dr("per_nombre").ToString, dr("per_cuil").ToString,
            dr("agrup1_descripcion").ToString, dr("agrup2_descripcion").ToString, dr("agrup3_descripcion").ToString, dr("cat_descripcion").ToString}

        aFila.AddRange(aValores)
        cmdRpt.CommandText = "insert into " & sTabla & " (" & sPERSONARPT & ", " & sColumnas & ") values (?" & Replace(Space(aFila.Count - 1), " ", ", ?") & ")"
        pParametros(cmdRpt, aFila.ToArray)
        cmdRpt.ExecuteNonQuery()
    End Sub

    ''' <summary>The order of the results that the report's Orden asks for; by person otherwise.</summary>
    Private Function fOrdenRpt(ByVal pFiltro As cFiltroReporte) As String
        If pFiltro.Orden = ordFECHA Then Return " order by res_fecha, per_legajo"
        If pFiltro.Orden = ordLEGAJO Then Return " order by per_legajo, res_fecha"
        Return " order by per_apellido, per_nombre, res_idpersona, res_fecha"
    End Function

    ''' <summary>
    ''' Fills sTabla (rptentsainf for the clock-in and clock-out report, rptfichainf for the
    ''' individual record and the summaries made from it) with one row per result of sComando: the
    ''' day and the monday of its week, the schedule, the punches, the anomalies and the day counts
    ''' and minutes that the processing works out of them (sHORASRPT).
    ''' </summary>
    Private Sub pRptFichaInf(ByVal sComando As String, ByVal pFiltro As cFiltroReporte, ByVal CNX As OleDb.OleDbConnection, ByVal sTabla As String)
        Dim cmd As New OleDb.OleDbCommand("", CNX)
        Dim cmdRpt As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim r As cResultado
        Dim dFecha As Date
        Dim sHorario, sFichadas, sAnormalidades As String

        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            cmdRpt = fComandoRpt()
            cmdRpt.CommandText = "delete from " & sTabla
            cmdRpt.ExecuteNonQuery()

            cmd.CommandText = sComando & fOrdenRpt(pFiltro)
            dr = cmd.ExecuteReader
            Do While dr.Read
                Application.DoEvents()
                ' The stored day, recalculated as the processing does it.
                r = fBuscarResultado(dr("idresultado"), CNX)
                oPersona = fBuscarPersona(r.idPersona, CNX)
                oCategoria = fBuscarCategoria(oPersona.Categoria, CNX)
                r = fCalcularAnormalidades(r, oPersona, oCategoria, CNX)
                r = fCalcularConceptos(r, CNX)

                dFecha = DateSerial(Mid(r.Fecha, 1, 4), Mid(r.Fecha, 5, 2), Mid(r.Fecha, 7, 2))
                sHorario = ""
                If r.E1 <> -9999 Then sHorario = fHoraIntStr(r.E1) & "-" & fHoraIntStr(r.S1)
                If r.E2 <> -9999 Then sHorario &= " / " & fHoraIntStr(r.E2) & "-" & fHoraIntStr(r.S2)
                If r.E1 = -9999 And r.Cantidad1 <> -9999 Then sHorario = "Flex " & fHoraIntStr(r.Cantidad1) & " hs."
                sFichadas = ""
                For Each oFichada As cFichada In r.Fichadas
                    sFichadas &= " " & fHoraIntStr(oFichada.Hora)
                Next
                sAnormalidades = ""
                For Each sAnormalidad As String In {r.AnorE1, r.AnorS1, r.AnorE2, r.AnorS2}
                    If sAnormalidad.Length > 0 Then sAnormalidades &= ", " & fMsgAnormalidad(sAnormalidad)
                Next

                pInsertarRpt(cmdRpt, sTabla, "fecha, fechadate, semana, horario, fichadas, anormalidades, observaciones, idjustificacion, " & sHORASRPT, dr,
                    r.Fecha, dFecha, Format(dFecha.AddDays(-((dFecha.DayOfWeek + 6) Mod 7)), "yyyyMMdd"), sHorario, Trim(sFichadas), Mid(sAnormalidades, 3), r.Observacion, r.justificacion1,
                    r.dTrabajados, r.dAusente, r.hPosibles, r.hReales, r.hNormales, r.hNocturnas, r.hNocturnasNormales, r.hExtrasId3, r.hExtrasId4, r.hExtrasId5,
                    r.hNocturnasExtrasId3, r.hNocturnasExtrasId4, r.hNocturnasExtrasId5, r.hFeriado, r.hFeriadoNocturnas, r.hPausa, r.hTarde, r.hAnticipado, r.hAusente, r.hDescuento)
            Loop
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("Se ha producido el error: " & ex.Message & ". Cmd: " & cmd.CommandText & ". cmdRPT: " & cmdRpt.CommandText, "Rutina pRptFichaInf", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Fills rptreshoinf with one row per person: the totals of the daily rows that pRptFichaInf
    ''' leaves in rptfichainf, and in grupo the grouping that the summary is grouped by.
    ''' </summary>
    Private Sub pRptResHoInf(ByVal sComando As String, ByVal pFiltro As cFiltroReporte, ByVal CNX As OleDb.OleDbConnection)
        Dim cmdRpt As New OleDb.OleDbCommand
        Dim sGrupo As String = "''"

        pRptFichaInf(sComando, pFiltro, CNX, "rptfichainf")
        If pFiltro.AgrupadoPor = oSistemaCFG.Agrupacion1 Then sGrupo = "agrupacion1"
        If pFiltro.AgrupadoPor = oSistemaCFG.Agrupacion2 Then sGrupo = "agrupacion2"
        If pFiltro.AgrupadoPor = oSistemaCFG.Agrupacion3 Then sGrupo = "agrupacion3"
        Try
            cmdRpt = fComandoRpt()
            cmdRpt.CommandText = "delete from rptreshoinf"
            cmdRpt.ExecuteNonQuery()
            cmdRpt.CommandText = "insert into rptreshoinf (" & sPERSONARPT & ", grupo, " & sHORASRPT & ") select " & sPERSONARPT & ", " & sGrupo &
                ", sum(" & Replace(sHORASRPT, ", ", "), sum(") & ") from rptfichainf group by " & sPERSONARPT
            cmdRpt.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Se ha producido el error: " & ex.Message & ". cmdRPT: " & cmdRpt.CommandText, "Rutina pRptResHoInf", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Fills rpthsentfic with one row per punch of the results of sComando: its day and time, the
    ''' time since the day's previous punch (difant) and since its first (difpu).
    ''' </summary>
    Private Sub pRptHsEntFic(ByVal sComando As String, ByVal pFiltro As cFiltroReporte, ByVal CNX As OleDb.OleDbConnection)
        Dim cmd As New OleDb.OleDbCommand("", CNX)
        Dim cmdRpt As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim r As cResultado
        Dim iHora, iAnterior, iPrimera As Integer

        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            cmdRpt = fComandoRpt()
            cmdRpt.CommandText = "delete from rpthsentfic"
            cmdRpt.ExecuteNonQuery()

            cmd.CommandText = sComando & fOrdenRpt(pFiltro)
            dr = cmd.ExecuteReader
            Do While dr.Read
                Application.DoEvents()
                r = fBuscarResultado(dr("idresultado"), CNX)
                For i As Integer = 0 To r.Fichadas.Count - 1
                    ' On the scale of the result's day, so a night shift is measured across
                    ' midnight.
                    iHora = r.Fichadas(i).Hora
                    If r.Fichadas(i).Fecha > r.Fecha Then iHora += 1440
                    If r.Fichadas(i).Fecha < r.Fecha Then iHora -= 1440
                    If i = 0 Then iPrimera = iHora : iAnterior = iHora

                    pInsertarRpt(cmdRpt, "rpthsentfic", "fecha, hora, fechahora, difant, difpu", dr, fFechaIntStr(r.Fichadas(i).Fecha), fHoraIntStr(r.Fichadas(i).Hora),
                        r.Fichadas(i).Fecha & Replace(fHoraIntStr(r.Fichadas(i).Hora), ":", ""), fHoraIntStr(iHora - iAnterior), fHoraIntStr(iHora - iPrimera))
                    iAnterior = iHora
                Next
            Loop
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("Se ha producido el error: " & ex.Message & ". Cmd: " & cmd.CommandText & ". cmdRPT: " & cmdRpt.CommandText, "Rutina pRptHsEntFic", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Fills rptestadistica from the daily rows that pRptFichaInf leaves in rptfichainf: normal
    ''' and absence hours (leaving out the absences justified with pFiltro.Justificacion, the
    ''' holidays) with their share of both, then the absence hours of each justification of
    ''' pFiltro.listaJustificaciones and of the others.
    ''' </summary>
    Private Sub pRptEstadistica(ByVal sComando As String, ByVal pFiltro As cFiltroReporte, ByVal CNX As OleDb.OleDbConnection)
        Dim cmdRpt As New OleDb.OleDbCommand
        Dim lNormales, lAusentismo, lJustificadas, lHoras As Long

        pRptFichaInf(sComando, pFiltro, CNX, "rptfichainf")
        Try
            cmdRpt = fComandoRpt()
            cmdRpt.CommandText = "delete from rptestadistica"
            cmdRpt.ExecuteNonQuery()

            lNormales = If(fValorConsulta(cmdRpt.Connection, "select sum(hnormales) from rptfichainf"), 0)
            lAusentismo = If(fValorConsulta(cmdRpt.Connection, "select sum(hausente) from rptfichainf where idjustificacion <> ?", pFiltro.Justificacion), 0)
            pAgregarEstadistica(cmdRpt, "Horas normales", lNormales, lNormales + lAusentismo, "N")
            pAgregarEstadistica(cmdRpt, "Ausentismo", lAusentismo, lNormales + lAusentismo, "N")
            lJustificadas = 0
            For Each oJus As cJustificacion In pFiltro.listaJustificaciones
                lHoras = If(fValorConsulta(cmdRpt.Connection, "select sum(hausente) from rptfichainf where idjustificacion = ?", oJus.IDJustificacion), 0)
                lJustificadas += lHoras
                pAgregarEstadistica(cmdRpt, oJus.Descripcion, lHoras, lNormales + lAusentismo, "S")
            Next
            pAgregarEstadistica(cmdRpt, "Otras", lAusentismo - lJustificadas, lNormales + lAusentismo, "S")
        Catch ex As Exception
            MessageBox.Show("Se ha producido el error: " & ex.Message & ". cmdRPT: " & cmdRpt.CommandText, "Rutina pRptEstadistica", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>One row of rptestadistica, with its whole percentage of lTotal.</summary>
    Private Sub pAgregarEstadistica(ByVal cmdRpt As OleDb.OleDbCommand, ByVal sConcepto As String, ByVal lValor As Long, ByVal lTotal As Long, ByVal sJustificacion As String)
        Dim lPorcentaje As Long = 0

        If lTotal > 0 Then lPorcentaje = (lValor * 100) / lTotal
        cmdRpt.CommandText = "insert into rptestadistica (concepto, valor, porcentaje, justificacion) values (?, ?, ?, ?)"
        pParametros(cmdRpt, sConcepto, lValor, lPorcentaje, sJustificacion)
        cmdRpt.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' rptEstadisticaDetallada has a column per chosen justification, so no fixed report shows it:
    ''' it goes to an Excel book beside the program, as the persons list does.
    ''' </summary>
    Private Sub pExcelEstadisticaDetallada()
        Dim sArchivo As String = My.Application.Info.DirectoryPath & "\EstadisticaDetallada.xls"
        Dim conex As New ADODB.Connection
        Dim rs As New ADODB.Recordset

        Try
            Dim objExcel = CreateObject("Excel.Application")
            Dim libro = objExcel.Workbooks.Add
            Dim hoja = libro.Worksheets(1)

            conex.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\reportes.mdb;")
            conex.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open("select * from rptEstadisticaDetallada", conex, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            For col As Integer = 1 To rs.Fields.Count
                hoja.Cells(1, col).Value = rs.Fields(col - 1).Name
            Next
            hoja.Range("A2").CopyFromRecordset(rs)
            libro.SaveAs(sArchivo)
            objExcel.Quit()
            rs.Close()
            conex.Close()
            MessageBox.Show("Se genero el archivo " & sArchivo, "Estadistica de Ausentismo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al generar el archivo " & sArchivo & ". Error: " & ex.Message, "Estadistica de Ausentismo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub cbAgrupadoPor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAgrupadoPor.SelectedIndexChanged
        oFiltro.AgrupadoPor = cbAgrupadoPor.Text
    End Sub

    ''' <summary>The destination file is asked for only when a file is written.</summary>
    Private Sub chkExportarArchivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExportarArchivo.CheckedChanged
        oFiltro.ExpoArchivo = chkExportarArchivo.Checked
        txtSSJJArchivoDestino.Enabled = chkExportarArchivo.Checked
    End Sub

    Private Sub chkPantalla_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPantalla.CheckedChanged
        oFiltro.ExpoPantalla = chkPantalla.Checked
    End Sub

    Private Sub txtSSJJArchivoDestino_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSSJJArchivoDestino.TextChanged
        oFiltro.ArchivoExpo = txtSSJJArchivoDestino.Text
    End Sub

    ''' <summary>
    ''' The select of the results of oFiltro's range that match its person, category, groupings
    ''' and options, with the person, category and grouping columns that the report routines read
    ''' (they add their own order). Only ids and digits go into the text.
    ''' </summary>
    Public Function fComandoResultados(ByVal oFiltro As cFiltroReporte, ByVal cnx As OleDb.OleDbConnection) As String
        Dim sSQL As String

        sSQL = "select * from ((((resultados r inner join personas p on r.res_idpersona = p.idpersona)" &
            " left join categorias c on p.per_categoria = c.idcategoria) left join agrupacion1 a1 on p.per_agrupacion1 = a1.idagrupacion1)" &
            " left join agrupacion2 a2 on p.per_agrupacion2 = a2.idagrupacion2) left join agrupacion3 a3 on p.per_agrupacion3 = a3.idagrupacion3" &
            " where r.res_fecha >= '" & oFiltro.Desde & "' and r.res_fecha <= '" & oFiltro.Hasta & "'"
        If oFiltro.Persona > 0 Then sSQL &= " and r.res_idpersona = " & oFiltro.Persona
        If oFiltro.Categoria.Length > 0 Then sSQL &= " and p.per_categoria = " & If(fValorConsulta(cnx, "select idcategoria from categorias where cat_descripcion = ?", oFiltro.Categoria), -1)
        If oFiltro.Agrupacion1.Length > 0 Then sSQL &= " and p.per_agrupacion1 = " & If(fValorConsulta(cnx, "select idagrupacion1 from agrupacion1 where agrup1_descripcion = ?", oFiltro.Agrupacion1), -1)
        If oFiltro.Agrupacion2.Length > 0 Then sSQL &= " and p.per_agrupacion2 = " & If(fValorConsulta(cnx, "select idagrupacion2 from agrupacion2 where agrup2_descripcion = ?", oFiltro.Agrupacion2), -1)
        If oFiltro.Agrupacion3.Length > 0 Then sSQL &= " and p.per_agrupacion3 = " & If(fValorConsulta(cnx, "select idagrupacion3 from agrupacion3 where agrup3_descripcion = ?", oFiltro.Agrupacion3), -1)
        If oFiltro.personasConHorario Then sSQL &= " and p.per_horario > 0"
        If oFiltro.personasConFichadas Then sSQL &= " and r.idresultado in (select idresultado from fichadasresultado)"
        If oFiltro.TipoReporte = tANORMINF Then sSQL &= fFiltroAnormalidades(oFiltro)
        Return sSQL
    End Function

End Class
