' Runs the attendance processing pass over the OleDb connection shared through oCNX. It turns
' schedules and punches into one result row per person and day, then processes the punches still
' marked pending. pProcesar drives the whole pass. It refuses to start while another process or a
' punch download is flagged, marks the run both in oAsistenciaCFG and in cfgAsistencia, and clears
' both flags again at the end. Dates travel between the helpers as yyyymmdd strings, with
' "sinProceso" and "sinFichadas" standing for no result, and become Date values only to step day
' by day. For each day, pGenerarResultados uses fBuscarNovedadVigente to find schedule overrides
' and fAsignarHorarioLaboral, through fBuscarIndiceJornadaDia, to choose the day's jornada before
' it completes and saves each result.
Imports System.Data.OleDb

Partial Module modProsesamiento

    Sub pProcesar()

        Dim oProcesamiento As New cProcesamiento
        Dim oCommand As New OleDbCommand

        ' Both guards only report in the status label and return. Nothing has been flagged or
        ' written yet, so the run already in progress keeps ownership of the flags.
        If oAsistenciaCFG.ProcesoEnEjecucion Then
            frmPrincipal.lblInfo.Text = "Hay un proceso en ejecucion"
            Return
        End If
        If oComunicacionCFG.ComunicacionEnEjecucion Then
            frmPrincipal.lblInfo.Text = "Se estan descargando las fichadas"
            Return
        End If

        ' The in-memory flag and the asis_proceso_en_ejecucion column are set together. The label
        ' salir clears both again, so every exit from this point on must pass through it.
        oAsistenciaCFG.ProcesoEnEjecucion = True
        Try
            oCommand.CommandText = "update cfgAsistencia set asis_proceso_en_ejecucion = 'S'"
            oCommand.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            oCommand.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message & ". CMD= " & oCommand.CommandText, "Rutina pProcesar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' If the flag cannot be written, processing is skipped, but salir still resets both
            ' flags to not running.
            GoTo salir
        End Try

        Try
            frmPrincipal.lblInfo.Text = "Buscando fecha ultimo proceso"
            frmPrincipal.lblInfo.Refresh()
            oProcesamiento.sFechaUltimoProceso = fBuscarFechaUltimoProceso()

            frmPrincipal.lblInfo.Text = "Buscando fecha primer fichada"
            frmPrincipal.lblInfo.Refresh()
            oProcesamiento.sFechaPrimerFichada = fBuscarFechaPrimerFichada()

            ' This is the default start day, used when nothing has been processed and no pending
            ' punch exists. It takes the first ten characters of the current date-time text and
            ' converts them back to a Date, which gives today with no time part.
            oProcesamiento.dFechaProcesamiento = Mid(Now, 1, 10)

            Dim bRecalcularAnormalidades As Boolean = False
            ' sFechaUltimoProceso holds yyyymmdd. Characters 7-8, 5-6 and 1-4 are rebuilt as
            ' day/month/year text before the assignment to the Date, so a last process ending in
            ' day 15 restarts on day 16.
            If oProcesamiento.sFechaUltimoProceso <> "sinProceso" Then
                ' hay procesamiento, por eso inicializo en el dia siguiente al del ultimo proceso.
                oProcesamiento.dFechaProcesamiento = Mid(oProcesamiento.sFechaUltimoProceso, 7, 2) & "/" & Mid(oProcesamiento.sFechaUltimoProceso, 5, 2) & "/" & Mid(oProcesamiento.sFechaUltimoProceso, 1, 4)
                oProcesamiento.dFechaProcesamiento = oProcesamiento.dFechaProcesamiento.AddDays(1)
                bRecalcularAnormalidades = True
            Else
                ' no hay procesamiento, inicializo en la fecha de la primer fichada no procesada.
                If oProcesamiento.sFechaPrimerFichada <> "sinFichadas" Then
                    oProcesamiento.dFechaProcesamiento = Mid(oProcesamiento.sFechaPrimerFichada, 7, 2) & "/" & Mid(oProcesamiento.sFechaPrimerFichada, 5, 2) & "/" & Mid(oProcesamiento.sFechaPrimerFichada, 1, 4)
                End If
            End If

            ' This also runs when fBuscarFechaUltimoProceso fell back to the day before the
            ' earliest hire date, because that value is not "sinProceso" either.
            If bRecalcularAnormalidades Then
                pRecalcularAnormalidadesUltimoProceso(oProcesamiento.sFechaUltimoProceso, oCNX)
            End If

            Dim bFichadasPendientes As Boolean = False
            ' dFechaProcesamiento has no time part while Now has one, so today counts as pending
            ' and is generated as well.
            If oProcesamiento.dFechaProcesamiento <= Now Then
                bFichadasPendientes = True
            End If

            If bFichadasPendientes Then
                oProcesamiento.CargarListaPersonas(oCNX)
                If oProcesamiento.ListaPersonas.Count = 0 Then
                    MessageBox.Show("No hay personas ni registraciones para procesar.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    ' pGenerarResultados is called once per day, from the start date up to and
                    ' including today. When the start date is several days back, each missing day
                    ' is generated in order.
                    While oProcesamiento.dFechaProcesamiento <= Now
                        frmPrincipal.lblProcesando.Text = "Generando resultados fecha " & oProcesamiento.dFechaProcesamiento.ToString
                        frmPrincipal.lblInfo.Refresh()

                        pGenerarResultados(oProcesamiento, oCNX)
                        oProcesamiento.dFechaProcesamiento = oProcesamiento.dFechaProcesamiento.AddDays(1)
                    End While
                End If
            End If

            ' The first pending punch is looked up again after generation, and pProcesarFichadas
            ' runs only while some punch with fichada_estado 'N' remains.
            oProcesamiento.sFechaPrimerFichada = fBuscarFechaPrimerFichada()

            ' An audit entry is written only when pending punches were processed. It records
            ' whether the run was automatic.
            If oProcesamiento.sFechaPrimerFichada <> "sinFichadas" Then

                oProcesamiento.CargarListaFichadas(oCNX)
                pProcesarFichadas(oProcesamiento, oCNX)

                ' agrego pista de auditoria.
                Dim oAuditoria As New cAuditoria

                oAuditoria.Usuario = oUsuarioLogueado.id
                oAuditoria.Fecha = Now
                oAuditoria.Funcion = "Proceso"
                oAuditoria.Antes = ""
                oAuditoria.Despues = "Automatico: " & oAsistenciaCFG.ProcesoAutomatico
                oAuditoria.Operacion = "Alta"
                fGrabarAuditoria(oAuditoria, oCNX, "pProcesar")

            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Rutina pProcesar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
salir:
        ' This is reached both after normal completion and through GoTo when the start flag could
        ' not be written.
        oAsistenciaCFG.ProcesoEnEjecucion = False
        ' The last status message is kept and prefixed, so the label shows how the run ended.
        frmPrincipal.lblInfo.Text = "Ultima ope: " & frmPrincipal.lblInfo.Text
        Try
            ' oCommand still carries the connection assigned before the first update, so only its
            ' text changes here.
            oCommand.CommandText = "update cfgAsistencia set asis_proceso_en_ejecucion = 'N'"
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            oCommand.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message & ". CMD= " & oCommand.CommandText, "Rutina pProcesar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the latest res_fecha as yyyymmdd. When resultados is empty, it returns the day
    ''' before the earliest per_fecha_alta, so the caller's AddDays(1) starts on the first hire
    ''' date. It returns "sinProceso" only when neither date exists.
    ''' </summary>
    Function fBuscarFechaUltimoProceso() As String

        Dim oCommand As New OleDbCommand
        Dim dr, dr2 As OleDbDataReader
        Dim dFecha As Date = Now
        Dim sFechaUltimoProceso As String = "sinProceso"
        oCommand.CommandText = "select max(res_fecha) as maxFecha from resultados"
        oCommand.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            dr = oCommand.ExecuteReader
            ' On an empty table, max returns DBNull. Assigning it to the String throws
            ' InvalidCastException, and the Catch closes the reader and leaves "sinProceso" in
            ' place.
            While dr.Read
                sFechaUltimoProceso = dr.Item("maxfecha")
            End While
            dr.Close()
        Catch ex As Exception
            ' A failure before the reader opened, in the connection or the query, is rethrown to
            ' pProcesar instead of being read as no data.
            If dr Is Nothing Then Throw
            dr.Close()
        End Try

        If sFechaUltimoProceso = "sinProceso" Then
            Try
                oCommand.CommandText = "select min(per_fecha_alta) as minFecha from personas"
                If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                dr2 = oCommand.ExecuteReader
                While dr2.Read
                    If Not IsDBNull(dr2.Item("minfecha")) Then
                        sFechaUltimoProceso = dr2.Item("minfecha")
                        ' Example: an earliest hire stored with day 01 becomes day/month/year
                        ' text. AddDays(-1) then moves it to the last day of the previous month,
                        ' and the result is written back as yyyymmdd.
                        dFecha = Mid(sFechaUltimoProceso, 7, 2) & "/" & Mid(sFechaUltimoProceso, 5, 2) & "/" & Mid(sFechaUltimoProceso, 1, 4)
                        dFecha = dFecha.AddDays(-1)
                        sFechaUltimoProceso = dFecha.Year & Format(dFecha.Month, "00") & Format(dFecha.Day, "00")
                    End If
                End While
                dr2.Close()
            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message & ". CMD: " & oCommand.CommandText, "Rutina fBuscarFechaUltimoProceso.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
        Return sFechaUltimoProceso

    End Function

    ''' <summary>
    ''' Returns the earliest res_fecha for one person, or "sinProceso" when that person has no
    ''' result. Errors are shown in a message and the sentinel is still returned.
    ''' </summary>
    Function fBuscarFechaPrimerProceso(ByVal idPER As Long) As String

        Dim oCommand As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim dFecha As String = "sinProceso"
        oCommand.CommandText = "select min(res_fecha) as minProceso from resultados where res_idpersona = " & idPER
        oCommand.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            dr = oCommand.ExecuteReader
            While dr.Read
                Application.DoEvents()
                If Not IsDBNull(dr.Item("minProceso")) Then
                    dFecha = dr.Item("minProceso")
                End If
            End While
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Rutina fBuscarPrimerFichada.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return dFecha

    End Function

    ''' <summary>
    ''' Returns the earliest fichada_fecha among punches still in state 'N', or "sinFichadas" when
    ''' there are none. Query errors are shown in a message and the sentinel is returned.
    ''' </summary>
    Function fBuscarFechaPrimerFichada() As String

        Dim oCommand As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim dFecha As String = "sinFichadas"
        oCommand.CommandText = "select min(fichada_fecha) as minFecha from fichadas where fichada_estado = 'N'"
        oCommand.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            dr = oCommand.ExecuteReader
            While dr.Read
                Application.DoEvents()
                If Not IsDBNull(dr.Item("minfecha")) Then
                    dFecha = dr.Item("minfecha")
                End If
            End While
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Rutina fBuscarPrimerFichada.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return dFecha

    End Function

    ''' <summary>
    ''' Builds and saves one result for the processing day for each person who is active that day
    ''' and has a schedule. Persons outside their hire and leave dates, or with no schedule from
    ''' either source, get no row.
    ''' </summary>
    Sub pGenerarResultados(ByRef oProcesamiento As cProcesamiento, ByVal cnx As OleDbConnection)

        Dim oCommand As New OleDbCommand
        Dim oHorario As New cHorario, fHorario As Long
        Dim i As Long
        Dim sFecha As String
        Dim dr As OleDbDataReader
        Dim oNovedad As New cNovedad
        Dim oResultado As New cResultado

        oResultado.lConceptosExpo = New List(Of cConceptoExpo)
        oHorario.Jornadas = New List(Of cJornada)

        ' The yyyymmdd form makes the text comparisons below follow date order.
        sFecha = Format(oProcesamiento.dFechaProcesamiento.Year, "0000") & Format(oProcesamiento.dFechaProcesamiento.Month, "00") & Format(oProcesamiento.dFechaProcesamiento.Day, "00")

        For i = 0 To oProcesamiento.ListaPersonas.Count - 1
            Application.DoEvents()
            frmPrincipal.lblInfo.Text = "Generando resultados: " & oProcesamiento.dFechaProcesamiento & " " & oProcesamiento.ListaPersonas.Item(i).Apellido & ", " & oProcesamiento.ListaPersonas.Item(i).Nombre
            frmPrincipal.lblInfo.Refresh()
            ' FechaAlta and FechaBaja are compared as yyyymmdd strings, and an empty FechaBaja
            ' means the person is still employed. Both bounds are inclusive, so a person whose
            ' leave falls on this very day is still processed.
            If oProcesamiento.ListaPersonas.Item(i).FechaAlta <= sFecha And (oProcesamiento.ListaPersonas.Item(i).FechaBaja = "" Or oProcesamiento.ListaPersonas.Item(i).FechaBaja >= sFecha) Then

                ' A valid novelty of type "H" replaces the person's own schedule for this day.
                ' When none applies, IDNovedad is -1.
                oNovedad = fBuscarNovedadVigente(oProcesamiento.ListaPersonas.Item(i).IDPersona, "H", oProcesamiento.dFechaProcesamiento, cnx)
                If oNovedad.IDNovedad > 0 Then
                    fHorario = oNovedad.Horario
                Else
                    fHorario = oProcesamiento.ListaPersonas.Item(i).Horario
                End If

                ' Zero means neither the novelty nor the person supplies a schedule, so no result
                ' is written for this person.
                If fHorario > 0 Then

                    ' The same cResultado is reused for every person, so it is reset before each
                    ' one is built. Each following step receives the result returned by the step
                    ' before it, in this order.
                    oResultado.Inicializar()
                    oResultado = fAsignarHorarioLaboral(fBuscarDatosHorario(fHorario, cnx), oProcesamiento.dFechaProcesamiento, oProcesamiento.ListaPersonas.Item(i), oResultado)

                    oResultado.Fichadas = New List(Of cFichada)
                    oResultado.Fichadas = fAsignarFichadas(oResultado, False, cnx)
                    oResultado.Fichadas = fOrdenarFichadas(oResultado.Fichadas)
                    oResultado = fAsignarEntradasSalidas(oResultado, oProcesamiento.ListaPersonas.Item(i))

                    oResultado = fBuscarFeriado(oResultado, oProcesamiento.ListaPersonas.Item(i).IDPersona, cnx)

                    oCategoria = fBuscarCategoria(oProcesamiento.ListaPersonas(i).Categoria, oCNX)
                    oResultado = fCalcularAnormalidades(oResultado, oProcesamiento.ListaPersonas(i), oCategoria, cnx)

                    oResultado = fAplicarNovedadesJustificacion(oResultado, cnx)
                    ' A valid novelty of type "A" sets the extras authorization to "S". This
                    ' overrides the person's own value, which fAsignarHorarioLaboral copied
                    ' earlier.
                    oNovedad = fBuscarNovedadVigente(oResultado.idPersona, "A", oProcesamiento.dFechaProcesamiento, oCNX)
                    If oNovedad.IDNovedad > 0 Then
                        oResultado.AutorizacionExtras = "S"
                    End If

                    pGrabarResultado(oResultado, cnx)

                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns the novelty of the given type that is valid on fecha for the person, or a cNovedad
    ''' whose IDNovedad is -1. The fecha text is read in day/month/year order.
    ''' </summary>
    Function fBuscarNovedadVigente(ByVal idPersona As Long, ByVal tipo As String, ByVal fecha As String, ByVal cnx As OleDbConnection) As cNovedad

        Dim oNovedad As New cNovedad
        Dim dr As OleDbDataReader
        Dim oCommand As New OleDbCommand
        Dim fFecha As String

        ' Characters 7-10, 4-5 and 1-2 give the year, month and day, producing the yyyymmdd form
        ' that is compared with nov_desdestr and nov_hastastr.
        fFecha = Mid(fecha, 7, 4) & Mid(fecha, 4, 2) & Mid(fecha, 1, 2)
        oNovedad.IDNovedad = -1
        ' OleDb binds the ? markers by position, so the three parameters must be added in this
        ' order, and their names play no part. Novelties with nov_afecta 'E' match every person.
        oCommand.CommandText = "select * from novedades where nov_desdestr <= ? and nov_hastastr >= ? and (idnovedad in (select idnovedad from rel_novedad_persona where idpersona = " & idPersona & ") or  nov_afecta = 'E') and  nov_tipo = ? order by idnovedad asc"
        oCommand.Parameters.AddWithValue("@desde", fFecha)
        oCommand.Parameters.AddWithValue("@hasta", fFecha)
        oCommand.Parameters.AddWithValue("@tipo", If(tipo, ""))
        oCommand.Connection = cnx
        Try
            If cnx.State = ConnectionState.Closed Then cnx.Open()
            dr = oCommand.ExecuteReader
            ' Rows arrive in ascending idnovedad and each non-null column overwrites the earlier
            ' value, so the highest id wins. A null column in that row keeps the value from an
            ' earlier row.
            While dr.Read
                Application.DoEvents()
                If Not IsDBNull(dr.Item("nov_afecta")) Then oNovedad.Afecta = dr.Item("nov_afecta")
                If Not IsDBNull(dr.Item("nov_anormalidad")) Then oNovedad.Anormalidad = dr.Item("nov_anormalidad")
                If Not IsDBNull(dr.Item("nov_descripcion")) Then oNovedad.Descripcion = dr.Item("nov_descripcion")
                If Not IsDBNull(dr.Item("nov_desde")) Then oNovedad.Desde = dr.Item("nov_desde")
                If Not IsDBNull(dr.Item("nov_desdestr")) Then oNovedad.DesdeStr = dr.Item("nov_desdestr")
                If Not IsDBNull(dr.Item("nov_hasta")) Then oNovedad.Hasta = dr.Item("nov_hasta")
                If Not IsDBNull(dr.Item("nov_hastastr")) Then oNovedad.HastaStr = dr.Item("nov_hastastr")
                If Not IsDBNull(dr.Item("nov_horario")) Then oNovedad.Horario = dr.Item("nov_horario")
                If Not IsDBNull(dr.Item("idnovedad")) Then oNovedad.IDNovedad = dr.Item("idnovedad")
                If Not IsDBNull(dr.Item("nov_justificacion")) Then oNovedad.Justificacion = dr.Item("nov_justificacion")
                If Not IsDBNull(dr.Item("nov_tipo")) Then oNovedad.Tipo = dr.Item("nov_tipo")
                If Not IsDBNull(dr.Item("nov_fer_cruce_dia")) Then oNovedad.FeriadoCruzaDia = dr.Item("nov_fer_cruce_dia")
                If Not IsDBNull(dr.Item("nov_fer_paga_normales")) Then oNovedad.FeriadoPagaNormales = dr.Item("nov_fer_paga_normales")
                If Not IsDBNull(dr.Item("nov_fer_paga_extras")) Then oNovedad.FeriadoPagaExtras = dr.Item("nov_fer_paga_extras")
                ' When nov_dias is missing, every day of the week applies.
                If IsDBNull(dr.Item("nov_dias")) Then oNovedad.Dias = "1111111" Else oNovedad.Dias = dr.Item("nov_dias")
            End While
            dr.Close()

            ' si encuentro novedad debo verificar que este vigente el dia de la semana correspondiente con el string nov_dias.
            If oNovedad.IDNovedad > 0 Then
                ' AplicaDia checks the date against the nov_dias pattern. A novelty that does not
                ' cover that weekday is treated as absent.
                If Not oNovedad.AplicaDia(fFecha) Then oNovedad.IDNovedad = -1
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "fBuscarNovedadVigente", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return oNovedad

    End Function

    ''' <summary>
    ''' Returns the index in horario.Jornadas of the jornada for dFecha. It returns -1 when the
    ''' schedule has no jornadas, when no jornada covers the day, or when a rotation has not started
    ''' yet.
    ''' </summary>
    Function fBuscarIndiceJornadaDia(ByVal horario As cHorario, ByVal dFecha As Date, ByVal sInicio As String) As Integer

        Dim i As Integer, iDiaNum As Integer = -1, j As Integer
        Dim nDiasFrecuencia As Integer, dInicio As Date, nDiasTranscurridos As Integer
        Dim nDiaActual As Integer, bEncontrado As Boolean

        ' A Jornadas list that is Nothing makes Count throw, and that case is also answered with
        ' -1.
        Try
            If horario.Jornadas.Count < 1 Then
                Return -1
            End If
        Catch ex As Exception
            Return -1
        End Try

        ' Types 1 to 3 use weekday flags. Any other type is treated as a rotation counted from
        ' sInicio.
        If horario.Tipo = "1" Or horario.Tipo = "2" Or horario.Tipo = "3" Then
            ' horario fijo.
            Select Case dFecha.DayOfWeek
                Case DayOfWeek.Monday
                    j = 1
                Case DayOfWeek.Tuesday
                    j = 2
                Case DayOfWeek.Wednesday
                    j = 3
                Case DayOfWeek.Thursday
                    j = 4
                Case DayOfWeek.Friday
                    j = 5
                Case DayOfWeek.Saturday
                    j = 6
                Case DayOfWeek.Sunday
                    j = 7
                Case Else
                    j = 0
            End Select

            ' DiasStr holds one character per weekday, Monday first. For a Wednesday j is 3, so
            ' "1111100" matches. When several jornadas flag the same day, the last one wins.
            If j <> 0 Then
                For i = 0 To horario.Jornadas.Count - 1
                    If Mid(horario.Jornadas.Item(i).DiasStr, j, 1) = "1" Then
                        iDiaNum = i
                    End If
                Next
            End If
        Else
            ' sInicio must be a numeric yyyymmdd start date.
            If sInicio = "" Or Not IsNumeric(sInicio) Then
                Return -1
            End If
            ' rotativo.
            dInicio = fFechaStrDate(sInicio, 0)

            ' verifico que la fecha del proceso sea superior o igual a la fecha de inicio, en ese caso busco la posicion.
            If dInicio <= dFecha Then
                ' A start date after dFecha never reaches this point, so iDiaNum stays -1.
                nDiasTranscurridos = DateDiff(DateInterval.Day, dInicio, dFecha)

                ' calculo numero total de dias = frecuencia.
                nDiasFrecuencia = 0
                For i = 0 To horario.Jornadas.Count - 1
                    nDiasFrecuencia = nDiasFrecuencia + horario.Jornadas.Item(i).DiaNum
                Next

                ' Example: jornadas with DiaNum 2, 2 and 3 give a cycle of 7 days, and 10 days
                ' after the start, 10 Mod 7 is 3. The DiaNum values must add up to more than zero,
                ' since integer Mod by zero throws.
                nDiaActual = nDiasTranscurridos Mod nDiasFrecuencia

                ' busco dentro de las jornadas cual es la que corresponde para ese dia rotativo.
                j = 0
                i = 0
                bEncontrado = False
                ' The running total goes 2, then 4, and 4 is the first value above 3, so index 1
                ' is returned. The loop also stops after the last jornada.
                While Not bEncontrado
                    j = j + horario.Jornadas.Item(i).DiaNum
                    If j > nDiaActual Then
                        iDiaNum = i
                        bEncontrado = True
                    End If
                    i = i + 1
                    If i > horario.Jornadas.Count - 1 Then bEncontrado = True
                End While
            End If
        End If
        Return iDiaNum

    End Function

    ''' <summary>
    ''' Copies the schedule-wide settings and the person's own options into auxResultado. It then
    ''' fills the day's times, pauses and concepts from the jornada chosen by
    ''' fBuscarIndiceJornadaDia and returns the same object.
    ''' </summary>
    Function fAsignarHorarioLaboral(ByVal fHorario As cHorario, ByVal dFecha As Date, ByVal fPersona As persona, ByVal auxResultado As cResultado) As cResultado

        Dim iDiaNum As Integer
        auxResultado.idHorario = fHorario.idHorario
        auxResultado.Calculo = fHorario.Calculo
        ' Fecha is taken from the date text read as day/month/year and stored as yyyymmdd.
        auxResultado.Fecha = Mid(dFecha, 7, 4) & Mid(dFecha, 4, 2) & Mid(dFecha, 1, 2)
        auxResultado.idPersona = fPersona.IDPersona
        auxResultado.PausaDescontar = fHorario.PausaDdescontar
        auxResultado.PausaPagaExtras = fHorario.PausaPagaExtras
        auxResultado.TipoHorario = fHorario.Tipo
        auxResultado.tolE1 = fHorario.TolE1
        auxResultado.tolE2 = fHorario.TolE2
        auxResultado.tolS1 = fHorario.TolS1
        auxResultado.tolS2 = fHorario.TolS2
        auxResultado.HorasFijas = fHorario.HorasFijas
        auxResultado.AutorizacionExtras = fPersona.Extras
        auxResultado.SabadoIngles = fPersona.SabadoIngles
        auxResultado.PrimeraUltima = fPersona.PrimeraUltima
        ' The person's own fixed hours, when positive, replace the schedule's value.
        If fPersona.HorasFijas > 0 Then auxResultado.HorasFijas = fPersona.HorasFijas
        ' Without a rotation start, the processing day itself is used. That makes it day 0 of the
        ' cycle and selects the first jornada.
        If fPersona.InicioRotacion = "" Then
            fPersona.InicioRotacion = Format(dFecha.Year, "0000") & Format(dFecha.Month, "00") & Format(dFecha.Day, "00")
        End If
        iDiaNum = fBuscarIndiceJornadaDia(fHorario, dFecha, fPersona.InicioRotacion)
        If iDiaNum >= 0 Then
            auxResultado.E1 = fHorario.Jornadas.Item(iDiaNum).E1
            auxResultado.E2 = fHorario.Jornadas.Item(iDiaNum).E2
            auxResultado.S1 = fHorario.Jornadas.Item(iDiaNum).S1
            auxResultado.S2 = fHorario.Jornadas.Item(iDiaNum).S2
            auxResultado.ExE = fHorario.Jornadas.Item(iDiaNum).ExE
            auxResultado.ExS = fHorario.Jornadas.Item(iDiaNum).ExS
            auxResultado.Ext1 = fHorario.Jornadas.Item(iDiaNum).Ext1
            auxResultado.Ext2 = fHorario.Jornadas.Item(iDiaNum).Ext2
            auxResultado.Ext3 = fHorario.Jornadas.Item(iDiaNum).Ext3
            auxResultado.PauE = fHorario.Jornadas.Item(iDiaNum).PausaE
            auxResultado.PauS = fHorario.Jornadas.Item(iDiaNum).PausaS
            auxResultado.PauT = fHorario.Jornadas.Item(iDiaNum).PausaTiempo
            auxResultado.Cantidad1 = fHorario.Jornadas.Item(iDiaNum).Cantidad1
            auxResultado.Cantidad2 = fHorario.Jornadas.Item(iDiaNum).Cantidad2
            auxResultado.Cantidad3 = fHorario.Jornadas.Item(iDiaNum).Cantidad3
            auxResultado.EntradaTope = fHorario.Jornadas.Item(iDiaNum).EntradaTope
            auxResultado.EntradaMinima = fHorario.Jornadas.Item(iDiaNum).EntradaMinima
            auxResultado.Concepto1 = fHorario.Jornadas.Item(iDiaNum).Concepto1
            auxResultado.Concepto2 = fHorario.Jornadas.Item(iDiaNum).Concepto2
            auxResultado.Concepto3 = fHorario.Jornadas.Item(iDiaNum).Concepto3
            auxResultado.CambioDia = fHorario.Jornadas.Item(iDiaNum).CambioDia
        Else
            ' With no jornada for the day, times get -9999, extras and concepts get -1, and
            ' quantities, pause time and day change get 0. The result is still returned and saved
            ' by pGenerarResultados with these markers in place of times.
            auxResultado.E1 = -9999
            auxResultado.E2 = -9999
            auxResultado.S1 = -9999
            auxResultado.S2 = -9999
            auxResultado.ExE = -9999
            auxResultado.ExS = -9999
            auxResultado.Ext1 = -1
            auxResultado.Ext2 = -1
            auxResultado.Ext3 = -1
            auxResultado.PauE = -9999
            auxResultado.PauS = -9999
            auxResultado.PauT = 0
            auxResultado.Cantidad1 = 0
            auxResultado.Cantidad2 = 0
            auxResultado.Cantidad3 = 0
            auxResultado.EntradaTope = -9999
            auxResultado.EntradaMinima = -9999
            auxResultado.Concepto1 = -1
            auxResultado.Concepto2 = -1
            auxResultado.Concepto3 = -1
            auxResultado.CambioDia = 0
        End If
        Return auxResultado

    End Function

End Module
