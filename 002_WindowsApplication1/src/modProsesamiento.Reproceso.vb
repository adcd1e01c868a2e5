' Rebuilds stored daily attendance results for a date range, either by wiping everything from the
' start date and running pProcesar again, or by recalculating each existing row in place. In the
' in-place path, every resultados row is loaded into one reused cResultado and refreshed from the
' person's current settings. The parts whose flag in cReproceso is False are then rebuilt:
' schedule, punches, justifications and holiday. After that, anomalies and novelties are
' recomputed and the row is written back with pActualizarResultado. Both paths end by writing an
' audit record, and any exception is shown in a message box rather than rethrown.
Imports System.Math
Imports System.Data.OleDb
Partial Module modProsesamiento

    ''' <summary>
    ''' The module-level oPersona and oCategoria are overwritten for every row read, so after this
    ''' routine they hold the values of the last row processed.
    ''' </summary>
    Public Sub pReprocesar(ByVal pReproceso As cReproceso)

        Dim strDesde As String
        Dim strHasta As String
        Dim com As New OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        Dim resultado As New cResultado
        Dim h As New cHorario
        Dim nov As New cNovedad
        ' Assigning Nothing gives the type defaults, so fecha starts at DateTime.MinValue and
        ' idHorario at 0.
        Dim fecha As DateTime = Nothing
        Dim idHorario As Long = Nothing
        Dim fichada As cFichada = Nothing
        ' A second command is kept for the per-row punch query, so com stays tied to the open
        ' outer reader while the loop runs.
        Dim comFichadasRes As OleDbCommand = New OleDbCommand

        resultado.lConceptosExpo = New List(Of cConceptoExpo)


        ' Each part is zero-padded, so month 3 becomes "03" and the eight-character text compares
        ' in calendar order against the text date columns in the SQL below.
        strDesde = Format(pReproceso.Desde.Year, "0000") & Format(pReproceso.Desde.Month, "00") & Format(pReproceso.Desde.Day, "00")
        strHasta = Format(pReproceso.Hasta.Year, "0000") & Format(pReproceso.Hasta.Month, "00") & Format(pReproceso.Hasta.Day, "00")

        Try
            com.Connection = oCNX

            If oCNX.State = ConnectionState.Closed Then oCNX.Open()

            ' Only Desde is used in this mode, so every record from that day onward is cleared and
            ' rebuilt, not just the range up to Hasta.
            If pReproceso.ProcesoOriginal = True Then
                com.CommandText = "update fichadas set fichada_estado = 'N' where fichada_fecha >= '" & strDesde & "'"
                com.ExecuteNonQuery()

                com.CommandText = "delete from fichadasresultado where fichada_res_fecha >= '" & strDesde & "'"
                com.ExecuteNonQuery()

                com.CommandText = "delete from resultados where res_fecha >= '" & strDesde & "'"
                com.ExecuteNonQuery()

                pProcesar()
            Else
                ' When punches are to be reassigned, their state is first reset to 'N' within the
                ' range, before fAsignarFichadas runs for each row below.
                If pReproceso.Fichadas = False Then
                    com.CommandText = "update fichadas set fichada_estado = 'N' where fichada_fecha >= '" & strDesde & "' and fichada_fecha <= '" & strHasta & "'"
                    com.ExecuteNonQuery()
                End If

                com.CommandText = "select * from resultados where res_fecha >= '" & strDesde & "' and res_fecha <= '" & strHasta & "' order by idresultado"
                dr = com.ExecuteReader
                ' DoEvents keeps the form responsive during a long loop, because the whole
                ' reprocess runs on the calling thread.
                While dr.Read
                    Application.DoEvents()
                    ' The same object is reused for every row, so Inicializar must run first. Any
                    ' column that is DBNull then keeps whatever Inicializar set, instead of a
                    ' value left over from the previous row.
                    resultado.Inicializar()
                    resultado.ID = dr("idresultado")

                    If Not IsDBNull(dr("res_anore1")) Then resultado.AnorE1 = dr("res_anore1")
                    If Not IsDBNull(dr("res_anore2")) Then resultado.AnorE2 = dr("res_anore2")
                    If Not IsDBNull(dr("res_anors1")) Then resultado.AnorS1 = dr("res_anors1")
                    If Not IsDBNull(dr("res_anors2")) Then resultado.AnorS2 = dr("res_anors2")
                    If Not IsDBNull(dr("res_calculo")) Then resultado.Calculo = dr("res_calculo")
                    If Not IsDBNull(dr("res_cantidad1")) Then resultado.Cantidad1 = dr("res_cantidad1")
                    If Not IsDBNull(dr("res_cantidad2")) Then resultado.Cantidad2 = dr("res_cantidad2")
                    If Not IsDBNull(dr("res_cantidad3")) Then resultado.Cantidad3 = dr("res_cantidad3")
                    If Not IsDBNull(dr("res_concepto1")) Then resultado.Concepto1 = dr("res_concepto1")
                    If Not IsDBNull(dr("res_concepto2")) Then resultado.Concepto2 = dr("res_concepto2")
                    If Not IsDBNull(dr("res_concepto3")) Then resultado.Concepto3 = dr("res_concepto3")

                    If Not IsDBNull(dr("res_e1")) Then resultado.E1 = dr("res_e1")
                    If Not IsDBNull(dr("res_e2")) Then resultado.E2 = dr("res_e2")
                    If Not IsDBNull(dr("res_entrada_tope")) Then resultado.EntradaTope = dr("res_entrada_tope")
                    If Not IsDBNull(dr("res_entradaMinima")) Then resultado.EntradaMinima = dr("res_entradaMinima")
                    If Not IsDBNull(dr("res_exe")) Then resultado.ExE = dr("res_exe")
                    If Not IsDBNull(dr("res_exs")) Then resultado.ExS = dr("res_exs")
                    If Not IsDBNull(dr("res_ext1")) Then resultado.Ext1 = dr("res_ext1")
                    If Not IsDBNull(dr("res_ext2")) Then resultado.Ext2 = dr("res_ext2")
                    If Not IsDBNull(dr("res_ext3")) Then resultado.Ext3 = dr("res_ext3")
                    If Not IsDBNull(dr("res_fecha")) Then resultado.Fecha = dr("res_fecha")

                    If Not IsDBNull(dr("res_idferiado")) Then resultado.idFeriado = dr("res_idferiado")
                    If Not IsDBNull(dr("res_feriadoextras")) Then resultado.FeriadoExtras = dr("res_feriadoextras")
                    If Not IsDBNull(dr("res_feriadonormales")) Then resultado.FeriadoNormales = dr("res_feriadonormales")

                    If Not IsDBNull(dr("res_feriado_cruce_dia")) Then resultado.FeriadoCruzaDia = dr("res_feriado_cruce_dia")
                    If Not IsDBNull(dr("res_feriado_manana")) Then resultado.FeriadoManana = dr("res_feriado_manana")

                    If Not IsDBNull(dr("res_idpersona")) Then resultado.idPersona = dr("res_idpersona")
                    If Not IsDBNull(dr("res_paue")) Then resultado.PauE = dr("res_paue")
                    If Not IsDBNull(dr("res_paus")) Then resultado.PauS = dr("res_paus")
                    If Not IsDBNull(dr("res_pausa_descontar")) Then resultado.PausaDescontar = dr("res_pausa_descontar")
                    If Not IsDBNull(dr("res_paut")) Then resultado.PauT = dr("res_paut")
                    If Not IsDBNull(dr("res_s1")) Then resultado.S1 = dr("res_s1")
                    If Not IsDBNull(dr("res_s2")) Then resultado.S2 = dr("res_s2")
                    If Not IsDBNull(dr("res_tipo_horario")) Then resultado.TipoHorario = dr("res_tipo_horario")
                    If Not IsDBNull(dr("res_tole1")) Then resultado.tolE1 = dr("res_tole1")
                    If Not IsDBNull(dr("res_tole2")) Then resultado.tolE2 = dr("res_tole2")
                    If Not IsDBNull(dr("res_tols1")) Then resultado.tolS1 = dr("res_tols1")
                    If Not IsDBNull(dr("res_tols2")) Then resultado.tolS2 = dr("res_tols2")

                    If Not IsDBNull(dr("res_justificacion1")) Then resultado.justificacion1 = dr("res_justificacion1")
                    If Not IsDBNull(dr("res_justificacion2")) Then resultado.justificacion2 = dr("res_justificacion2")
                    If Not IsDBNull(dr("res_justificacion3")) Then resultado.justificacion3 = dr("res_justificacion3")
                    If Not IsDBNull(dr("res_justificacion4")) Then resultado.justificacion4 = dr("res_justificacion4")

                    If Not IsDBNull(dr("res_autorizacion_extras")) Then resultado.AutorizacionExtras = dr("res_autorizacion_extras") Else resultado.AutorizacionExtras = "N"
                    If Not IsDBNull(dr("res_observacion")) Then resultado.Observacion = dr("res_observacion") Else resultado.Observacion = ""

                    If Not IsDBNull(dr("res_idhorario")) Then resultado.idHorario = dr("res_idhorario")
                    If Not IsDBNull(dr("res_sabado_ingles")) Then resultado.SabadoIngles = dr("res_sabado_ingles") Else resultado.SabadoIngles = "N"
                    If Not IsDBNull(dr("res_primera_ultima")) Then resultado.PrimeraUltima = dr("res_primera_ultima") Else resultado.PrimeraUltima = "N"

                    ' res_fecha holds yyyyMMdd text, so characters 7–8, 5–6 and 1–4 are rearranged
                    ' into day/month/year before the implicit conversion to DateTime.
                    fecha = Mid(resultado.Fecha, 7, 2) & "/" & Mid(resultado.Fecha, 5, 2) & "/" & Mid(resultado.Fecha, 1, 4)
                    ' The stored extras, sábado inglés and primera/última flags are replaced with
                    ' the person's current settings, so changes to the person record take effect
                    ' on reprocess.
                    oPersona = fBuscarPersona(resultado.idPersona, oCNX)
                    resultado.AutorizacionExtras = oPersona.Extras
                    resultado.SabadoIngles = oPersona.SabadoIngles
                    resultado.PrimeraUltima = oPersona.PrimeraUltima
                    oCategoria = fBuscarCategoria(oPersona.Categoria, oCNX)

                    ' The schedule is recomputed only when the Horario flag is False. A current
                    ' "H" novelty's schedule takes precedence over the person's default. If the
                    ' chosen id is 0 or less, the schedule loaded from the row is left as it was.
                    If pReproceso.Horario = False Then
                        nov = fBuscarNovedadVigente(resultado.idPersona, "H", fecha, oCNX)
                        If nov.IDNovedad > 0 Then idHorario = nov.Horario Else idHorario = oPersona.Horario
                        If idHorario > 0 Then resultado = fAsignarHorarioLaboral(fBuscarDatosHorario(idHorario, oCNX), fecha, oPersona, resultado)
                    End If

                    ' A current "A" novelty forces extras authorization to "S", whatever the
                    ' person setting copied above.
                    nov = fBuscarNovedadVigente(resultado.idPersona, "A", fecha, oCNX)
                    If nov.IDNovedad > 0 Then resultado.AutorizacionExtras = "S"

                    ' False means the punches are assigned again from the fichadas table. True
                    ' means the list is rebuilt from the fichadasresultado rows already linked to
                    ' this result, copying only their date and hour.
                    If pReproceso.Fichadas = False Then
                        resultado.Fichadas = New List(Of cFichada)
                        resultado.Fichadas = fAsignarFichadas(resultado, False, oCNX)
                    Else
                        resultado.Fichadas = New List(Of cFichada)
                        comFichadasRes.CommandText = "select * from fichadasresultado where idresultado = " & resultado.ID
                        comFichadasRes.Connection = oCNX
                        Dim drFichadasRes As OleDbDataReader = comFichadasRes.ExecuteReader()
                        Try
                            While drFichadasRes.Read
                                fichada = New cFichada
                                fichada.Fecha = drFichadasRes("fichada_res_fecha")
                                fichada.Hora = drFichadasRes("fichada_res_hora")
                                resultado.Fichadas.Add(fichada)
                            End While
                        Finally
                            ' The inner reader is closed even if a read fails, so the next row's
                            ' query does not find a reader still open on the command.
                            drFichadasRes.Close()
                        End Try
                    End If

                    ' Entries and exits come from the punch list, so this must run after that list
                    ' is built in either branch.
                    resultado = fAsignarEntradasSalidas(resultado, oPersona)

                    If pReproceso.Justificaciones = False Then
                        ' -1 clears all four justifications. When the flag is True, the values
                        ' read from the row are kept.
                        resultado.justificacion1 = -1
                        resultado.justificacion2 = -1
                        resultado.justificacion3 = -1
                        resultado.justificacion4 = -1
                    End If

                    'borro el feriado y lo vuelvo a buscar para que quede sin feriado si el dia de la fecha ya mo es feriado (cargado como feriado)
                    If pReproceso.Feriado = False Then
                        ' When the Feriado flag is True, this block is skipped and the holiday
                        ' columns loaded from the row are kept as they were.
                        resultado.idFeriado = -1
                        resultado.FeriadoCruzaDia = "N"
                        resultado.FeriadoManana = "N"
                        resultado.FeriadoExtras = "N"
                        resultado.FeriadoNormales = "N"

                        resultado = fBuscarFeriado(resultado, oPersona.IDPersona, oCNX)
                    End If

                    ' Anomalies are computed only after the schedule, punches, justifications and
                    ' holiday are settled. Novelty justifications are applied to that outcome
                    ' afterwards.
                    resultado = fCalcularAnormalidades(resultado, oPersona, oCategoria, oCNX)
                    resultado = fAplicarNovedadesJustificacion(resultado, oCNX)

                    ' Cambio is set on every row before saving, so each recalculated row is passed
                    ' to pActualizarResultado as changed.
                    resultado.Cambio = True
                    pActualizarResultado(resultado, oCNX, False)

                End While
                ' This close covers only the normal path; the Finally block handles a reader left
                ' open by an exception.
                dr.Close()

            End If

            ' The audit record is written in both modes. Antes is left empty, and Despues
            ' summarises the range and every flag of the request.
            Dim aud As New cAuditoria
            aud.Usuario = oUsuarioLogueado.id
            aud.Fecha = Now
            aud.Funcion = "Reproceso"
            aud.Antes = ""
            aud.Despues = "Dsde: " & pReproceso.Desde & ", " &
                          "Hsta: " & pReproceso.Hasta & ", " &
                          "Fer: " & pReproceso.Feriado & ", " &
                          "Fich: " & pReproceso.Fichadas & ", " &
                          "Hor: " & pReproceso.Horario & ", " &
                          "Jus: " & pReproceso.Justificaciones & ", " &
                          "Orig: " & pReproceso.ProcesoOriginal
            aud.Operacion = "Alta"
            fGrabarAuditoria(aud, oCNX, "pReprocesar")

        Catch ex As Exception
            ' The text shown is the last SQL assigned to com. When the failure happens inside a
            ' helper or the punch query, that is still the resultados select or an earlier
            ' statement, not the failing one.
            MessageBox.Show(ex.Message & " " & com.CommandText, "Rutina de reprocesamiento")
        Finally
            ' This closes the outer reader only if the loop was left open by an exception; on the
            ' normal path it is already closed.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try

    End Sub


End Module
