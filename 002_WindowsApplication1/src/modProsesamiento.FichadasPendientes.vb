' Attaches pending clock punches to a person's daily attendance results and then recalculates each
' touched result, plus helpers that round totals by a concept's tolerance and unit. For each punch
' in the processing list it checks that the clock may be used by that person and that the clock
' counts for attendance. It then scans the person's results from the day before to the day after,
' looking for one whose schedule window contains the punch. On a match it stores the punch against
' that result, marks the punch as processed and rebuilds the result through anomaly calculation,
' justification and update. One OleDbCommand is reused for every query, so each reader must be
' closed before the next command runs.
Imports System.Data.OleDb
Imports ADODB
Partial Module modProsesamiento
    ''' <summary>
    ''' Runs on the UI thread and writes progress into frmPrincipal.lblInfo. A failure in one step
    ''' shows a message box and moves on, so one bad punch does not stop the rest of the batch.
    ''' </summary>
    Sub pProcesarFichadas(ByVal pProcesamiento As cProcesamiento, ByVal CNX As OleDbConnection)
        Dim i As Integer
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        Dim oResultado As New cResultado

        Dim iMinimo As Integer
        Dim iMaximo As Integer
        Dim iMin As Integer
        Dim iFichada As Integer

        Dim lId As Long
        Dim lIdMr As Long

        Dim strfecha As String
        Dim IdPersona As Long
        Dim strRelojes As String

        Dim bRelojAsistencia As Boolean
        Dim bRelojPersona As Boolean
        Dim strCampoBit As String
        Dim strFecha_Ficha_Resultado As String

        ' The boolean literal in the registradores filter is quoted for SQL Server and left bare
        ' for other engines.
        If General.oSistemaCFG.tipoBD = "SQL-Server" Then
            strCampoBit = "'true'"
        Else
            strCampoBit = "true"
        End If
        bRelojAsistencia = False
        bRelojPersona = False
        strRelojes = ""

        ' The two flags are reset for every punch, so a clock accepted for one punch never carries
        ' over to the next.
        For i = 0 To pProcesamiento.ListaFichadas.Count - 1
            Application.DoEvents()
            bRelojAsistencia = False
            bRelojPersona = False
            ' Fecha is read as text. Characters 7-8, 5-6 and 1-4 are shown as day/month/year,
            ' followed by the formatted hour and the punch Numero.
            frmPrincipal.lblInfo.Text = "Procesando fichadas pendientes: " & _
                Mid(pProcesamiento.ListaFichadas.Item(i).Fecha, 7, 2) & "/" _
                 & Mid(pProcesamiento.ListaFichadas.Item(i).Fecha, 5, 2) & "/" _
                 & Mid(pProcesamiento.ListaFichadas.Item(i).Fecha, 1, 4) & " " _
                 & fHoraIntStr(pProcesamiento.ListaFichadas.Item(i).Hora) & " " & pProcesamiento.ListaFichadas.Item(i).Numero
            frmPrincipal.lblInfo.Refresh()

            Try
                cmd.Connection = CNX
                cmd.Parameters.Clear()
                ' The connection is opened lazily here and again before the insert, because a
                ' caught error may leave it closed.
                If CNX.State = ConnectionState.Closed Then
                    CNX.Open()
                End If
            Catch ex As Exception
                MessageBox.Show("error al abrir la conexion. Error = " & ex.Message, "Error en pPrpcearFichadas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' verifico si el reloj pertenece a la persona
            Try
                ' Collects every clock assigned to the person. The concatenated string is only
                ' tested for emptiness, so a person with no assigned clocks may punch on any
                ' clock.
                cmd.CommandText = " SELECT idreloj FROM rel_persona_registradores WHERE idpersona = " & pProcesamiento.ListaFichadas.Item(i).idPersona
                dr = cmd.ExecuteReader
                strRelojes = ""
                Do While dr.Read
                    strRelojes = strRelojes & dr.Item("idreloj").ToString

                    If dr.Item("idreloj") = pProcesamiento.ListaFichadas.Item(i).idReloj Then
                        bRelojPersona = True
                    End If

                Loop
                dr.Close()
                If strRelojes.Length < 1 Then
                    bRelojPersona = True
                End If
            Catch ex As Exception
                MessageBox.Show("error al validar relojes x persona: " & ex.Message, "Rutina pProcesarFichadas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            'verifico si el reloj afecta la asistencia
            Try
                ' Any returned row means the punch's clock has attendance control enabled. No
                ' matching row leaves bRelojAsistencia False and the punch is skipped.
                cmd.CommandText = "SELECT * FROM registradores WHERE idreloj = " & pProcesamiento.ListaFichadas.Item(i).idReloj & " AND rel_controlasistencia = " & strCampoBit
                dr = cmd.ExecuteReader
                Do While dr.Read
                    bRelojAsistencia = True
                Loop
                dr.Close()
            Catch ex As Exception
                MessageBox.Show("Error al validar relojes de asistencia: " & ex.Message, "rutina pProcesarFichadas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Both checks must pass. Otherwise the punch is left untouched and stays pending.
            If bRelojPersona And bRelojAsistencia Then
                cmd.Parameters.Clear()
                ' Ascending date order means rows are examined as previous day, same day, then
                ' next day. Because every branch below requires lId < 0, the first result whose
                ' window matches wins.
                cmd.CommandText = "select * from resultados where res_fecha >= ? and res_fecha <= ? and res_idpersona = " & pProcesamiento.ListaFichadas.Item(i).idPersona & " order by res_fecha asc"
                cmd.Parameters.AddWithValue("@desde", Funciones.fDescontarDia(pProcesamiento.ListaFichadas.Item(i).Fecha))
                cmd.Parameters.AddWithValue("@hasta", Funciones.fSumarDia(pProcesamiento.ListaFichadas.Item(i).Fecha))

                Try
                    dr = cmd.ExecuteReader
                    ' The parameters are cleared only after the reader is open, since the query
                    ' needs them while it runs.
                    cmd.Parameters.Clear()
                    ' lId -1 means no match yet. lIdMr keeps the same-day result as a fallback,
                    ' and IdPersona stays -1 if no row is read at all.
                    lId = -1
                    strfecha = ""
                    IdPersona = -1
                    lIdMr = 0
                    Do While dr.Read
                        Application.DoEvents()
                        IdPersona = dr.Item("res_idpersona")
                        If IdPersona = pProcesamiento.ListaFichadas.Item(i).idPersona Then
                            iMinimo = -9999
                            iMaximo = -9999
                            ' Previous-day result: the punch belongs to it only when that day's
                            ' expected exit, widened by ExtensionBusqueda, runs past midnight.
                            If dr.Item("res_fecha") < pProcesamiento.ListaFichadas.Item(i).Fecha And lId < 0 Then
                                ' For schedule types "3" and "6" the window ends a full day after
                                ' res_cambio_dia. For other types it ends at the latest of
                                ' res_exs, res_s2 and res_s1.
                                If (dr.Item("res_tipo_horario") = "3" Or dr.Item("res_tipo_horario") = "6") Then
                                    iMaximo = dr.Item("res_cambio_dia") + 1440
                                Else
                                    If dr.Item("res_exs") > dr.Item("res_s2") And dr.Item("res_exs") > dr.Item("res_s1") Then
                                        iMaximo = dr.Item("res_exs")
                                    ElseIf dr.Item("res_s2") > dr.Item("res_exs") And dr.Item("res_s2") > dr.Item("res_s1") Then
                                        iMaximo = dr.Item("res_s2")
                                    ElseIf dr.Item("res_s1") > dr.Item("res_exs") And dr.Item("res_s1") > dr.Item("res_s2") Then
                                        iMaximo = dr.Item("res_s1")
                                    End If
                                    iMaximo = iMaximo + General.oAsistenciaCFG.ExtensionBusqueda

                                End If
                                ' Hours are minutes since midnight. With s2 = 1380 and an
                                ' extension of 120, iMaximo = 1500, which becomes 60 here, so a
                                ' punch at 45 on the following day matches.
                                If iMaximo > 1439 Then 'I.E la s.esperada supera la medianoche
                                    iMaximo = iMaximo - 1440
                                    If iMaximo >= pProcesamiento.ListaFichadas.Item(i).Hora Then
                                        lId = dr.Item("idresultado")
                                        ' In this branch strfecha takes the punch's own date
                                        ' rather than the result date, so the hour shift further
                                        ' down leaves iFichada equal to Hora.
                                        strfecha = pProcesamiento.ListaFichadas.Item(i).Fecha
                                    End If
                                End If

                            ElseIf dr.Item("res_fecha") > pProcesamiento.ListaFichadas.Item(i).Fecha And lId < 0 Then
                                If (dr.Item("res_tipo_horario") = "3" Or dr.Item("res_tipo_horario") = "6") Then
                                    iMinimo = dr.Item("res_cambio_dia") - 1440
                                Else
                                    ' Picks the earlier of res_exe and res_e1, ignoring -9999, and
                                    ' only when that value is negative.
                                    If dr.Item("res_exe") <> -9999 And dr.Item("res_e1") <> -9999 And dr.Item("res_exe") < dr.Item("res_e1") And dr.Item("res_exe") < 0 Then
                                        iMinimo = dr.Item("res_exe")
                                    ElseIf dr.Item("res_exe") <> -9999 And dr.Item("res_e1") = -9999 And dr.Item("res_exe") < 0 Then
                                        iMinimo = dr.Item("res_exe")
                                    ElseIf dr.Item("res_e1") <> -9999 And dr.Item("res_exe") = -9999 And dr.Item("res_e1") < 0 Then
                                        iMinimo = dr.Item("res_e1")
                                    ElseIf dr.Item("res_e1") <> -9999 And dr.Item("res_exe") <> -9999 And dr.Item("res_e1") <= dr.Item("res_exe") And dr.Item("res_e1") < 0 Then
                                        iMinimo = dr.Item("res_e1")
                                    End If
                                    iMinimo = iMinimo - General.oAsistenciaCFG.ExtensionBusqueda
                                End If
                                ' Adding 1440 converts the negative entry to minutes on the
                                ' punch's day. For example, e1 = -60 with an extension of 120
                                ' gives -180, which becomes 1260, and the result is taken when the
                                ' punch hour is at most 1260.
                                If iMinimo <> -9999 And iMinimo < 0 Then
                                    iMinimo = iMinimo + 1440
                                    If iMinimo <> -9999 And iMinimo >= pProcesamiento.ListaFichadas.Item(i).Hora Then
                                        lId = dr.Item("idresultado")
                                        strfecha = dr.Item("res_fecha")
                                    End If
                                End If
                            ElseIf dr.Item("res_fecha") = pProcesamiento.ListaFichadas.Item(i).Fecha And lId < 0 Then
                                If (dr.Item("res_tipo_horario") = "3" Or dr.Item("res_tipo_horario") = "6") Then
                                    iMinimo = dr.Item("res_cambio_dia")
                                    iMaximo = dr.Item("res_cambio_dia") + 1440
                                Else
                                    ' Remembered even if the window test fails, so a same-day
                                    ' result can still receive the punch after the loop. This
                                    ' happens only for schedule types other than "3" and "6".
                                    lIdMr = dr.Item("idresultado")
                                    If dr.Item("res_exe") < dr.Item("res_e1") And dr.Item("res_exe") <> -9999 And dr.Item("res_e1") <> -9999 Then
                                        iMinimo = dr.Item("res_exe")
                                    ElseIf dr.Item("res_e1") < dr.Item("res_exe") And dr.Item("res_exe") <> -9999 And dr.Item("res_e1") <> -9999 Then
                                        iMinimo = dr.Item("res_e1")
                                    ElseIf dr.Item("res_e1") <> -9999 Then
                                        iMinimo = dr.Item("res_e1")
                                    ElseIf dr.Item("res_exe") <> -9999 Then
                                        iMinimo = dr.Item("res_exe")
                                    End If

                                    If dr.Item("res_exs") > dr.Item("res_s2") And dr.Item("res_exs") > dr.Item("res_s1") Then
                                        iMaximo = dr.Item("res_exs")
                                    ElseIf dr.Item("res_s2") > dr.Item("res_s1") And dr.Item("res_s2") > dr.Item("res_exs") Then
                                        iMaximo = dr.Item("res_s2")
                                    ElseIf dr.Item("res_s1") > dr.Item("res_s2") And dr.Item("res_s1") > dr.Item("res_exs") Then
                                        iMaximo = dr.Item("res_s1")
                                    End If
                                    If iMinimo > -9999 Then
                                        iMinimo = iMinimo - General.oAsistenciaCFG.ExtensionBusqueda
                                    End If
                                    If iMaximo > -9999 Then
                                        iMaximo = iMaximo + General.oAsistenciaCFG.ExtensionBusqueda
                                    End If
                                End If
                                ' A side that is still -9999 (no entry or no exit found) disables
                                ' the window test for this row.
                                If iMinimo > -9999 And iMaximo > -9999 Then
                                    If pProcesamiento.ListaFichadas.Item(i).Hora >= iMinimo And pProcesamiento.ListaFichadas.Item(i).Hora <= iMaximo And iMinimo <> -9999 Then
                                        lId = dr.Item("idresultado")
                                        strfecha = dr.Item("res_fecha")
                                    End If
                                End If
                            End If
                        End If
                    Loop
                    dr.Close()

                    ' Fallback when no window matched but at least one row was read: the same-day
                    ' result is used. If there was none, lIdMr is 0 and the punch is skipped.
                    If lId < 0 And IdPersona > 0 Then
                        lId = lIdMr
                        strfecha = pProcesamiento.ListaFichadas.Item(i).Fecha

                    End If


                    If lId > 0 Then
                        ' The stored hour is expressed relative to the result's day. A punch at 30
                        ' on the day after the result is stored as 1470, and a punch at 1380 on
                        ' the day before is stored as -60.
                        If strfecha < pProcesamiento.ListaFichadas.Item(i).Fecha Then
                            iFichada = pProcesamiento.ListaFichadas.Item(i).Hora + 1440
                        ElseIf strfecha > pProcesamiento.ListaFichadas.Item(i).Fecha Then
                            iFichada = pProcesamiento.ListaFichadas.Item(i).Hora - 1440
                        Else
                            iFichada = pProcesamiento.ListaFichadas.Item(i).Hora
                        End If


                        ' el procesameinto.listafichadas.item(i).fecha es la fecha real de la fichada por lo tanto la uso 
                        ' como campo en la tabla de fichadasresultado asi despues puedo coregir el calculo de hComputables. 
                        ' pero los calculos y actualizaciones de los resultados deben hacerse en base a la fecha del resultado como era hasta ahora
                        ' strfecha es fecha del resultado

                        If CNX.State = ConnectionState.Closed Then
                            CNX.Open()
                        End If
                        cmd.Parameters.Clear()
                        ' The link row takes the result id and the shifted hour. The date goes
                        ' through the OleDb positional parameter.
                        cmd.CommandText = "insert into fichadasresultado (idresultado, fichada_res_fecha, fichada_res_hora)  values (" & lId & ", ?," & iFichada & ")"
                        cmd.Parameters.AddWithValue("@fecha", strfecha)
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()

                        ' Marking the punch 'S' after the insert keeps it from being processed
                        ' again in a later run.
                        cmd.CommandText = "update fichadas set fichada_estado = 'S' where idfichada = " & pProcesamiento.ListaFichadas.Item(i).id
                        cmd.ExecuteNonQuery()
                        Dim oRRR As cResultado
                        ' The result is re-read after the insert so the recalculation sees the new
                        ' punch. It then goes through person and category lookup, anomaly
                        ' calculation, justification novelties and update, in that order.
                        oRRR = fBuscarResultado(lId, CNX)

                        oPersona = fBuscarPersona(oRRR.idPersona, CNX)

                        oCategoria = fBuscarCategoria(oPersona.Categoria, oCNX)
                        pActualizarResultado(fAplicarNovedadesJustificacion(fCalcularAnormalidades(oRRR, oPersona, oCategoria, CNX), CNX), CNX, False)
                    End If

                Catch ex As Exception
                    ' The reader is closed here because the shared command cannot run the next
                    ' query while a reader is still open.
                    If dr IsNot Nothing AndAlso Not dr.IsClosed Then
                        dr.Close()
                    End If
                    MessageBox.Show("Error: " & ex.Message, "Rutina pProcesarFichadas", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If

        Next
    End Sub
    ''' <summary>
    ''' Rounds each non-zero total with its concept's tolerance and unit: ((value + TOL) \ UL) * UL.
    ''' Example: TOL 10, UL 30 turns 50 into 60 and 40 into 30. Unlike fAplicarUlTol, negative
    ''' totals are also rounded here.
    ''' </summary>
    Function fAplicarTotalUL(ByVal fResultado As cResultado) As cResultado
        Dim oResultado As New cResultado
        Dim cmd As New OleDbCommand

        ' The rounding below is applied to the object that was passed in, which replaces the new
        ' instance created above.
        oResultado = fResultado

        Dim iTOL As Integer
        Dim iUL As Integer

        ' Zero totals are skipped, so they never pick up the tolerance. For example, 0 with TOL 10
        ' and UL 30 would otherwise become 0 anyway, or 30 with a larger tolerance.
        If oResultado.hExtrasId3 <> 0 Then
            ' Each total has its own concept id: 3, 4 and 5 for extras, 24 for night hours, 2 for
            ' normal night hours, 7, 8 and 9 for night extras, 6 for holiday and 25 for holiday
            ' night hours.
            pBuscarUL_TOL(3, oConceptos, iTOL, iUL)
            oResultado.hExtrasId3 = ((oResultado.hExtrasId3 + iTOL) \ iUL) * iUL
        End If
        If oResultado.hExtrasId4 <> 0 Then
            pBuscarUL_TOL(4, oConceptos, iTOL, iUL)
            oResultado.hExtrasId4 = ((oResultado.hExtrasId4 + iTOL) \ iUL) * iUL
        End If
        If oResultado.hExtrasId5 <> 0 Then
            pBuscarUL_TOL(5, oConceptos, iTOL, iUL)
            oResultado.hExtrasId5 = ((oResultado.hExtrasId5 + iTOL) \ iUL) * iUL
        End If

        If oResultado.hNocturnas <> 0 Then
            pBuscarUL_TOL(24, oConceptos, iTOL, iUL)
            oResultado.hNocturnas = ((oResultado.hNocturnas + iTOL) \ iUL) * iUL
        End If

        If oResultado.hNocturnasNormales <> 0 Then
            pBuscarUL_TOL(2, oConceptos, iTOL, iUL)
            oResultado.hNocturnasNormales = ((oResultado.hNocturnasNormales + iTOL) \ iUL) * iUL
        End If


        If oResultado.hNocturnasExtrasId3 <> 0 Then
            pBuscarUL_TOL(7, oConceptos, iTOL, iUL)
            oResultado.hNocturnasExtrasId3 = ((oResultado.hNocturnasExtrasId3 + iTOL) \ iUL) * iUL
        End If

        If oResultado.hNocturnasExtrasId4 <> 0 Then
            pBuscarUL_TOL(8, oConceptos, iTOL, iUL)
            oResultado.hNocturnasExtrasId4 = ((oResultado.hNocturnasExtrasId4 + iTOL) \ iUL) * iUL
        End If
        If oResultado.hNocturnasExtrasId5 <> 0 Then
            pBuscarUL_TOL(9, oConceptos, iTOL, iUL)
            oResultado.hNocturnasExtrasId5 = ((oResultado.hNocturnasExtrasId5 + iTOL) \ iUL) * iUL
        End If

        If oResultado.hFeriado <> 0 Then
            pBuscarUL_TOL(6, oConceptos, iTOL, iUL)
            oResultado.hFeriado = ((oResultado.hFeriado + iTOL) \ iUL) * iUL
        End If

        If oResultado.hFeriadoNocturnas <> 0 Then
            pBuscarUL_TOL(25, oConceptos, iTOL, iUL)
            oResultado.hFeriadoNocturnas = ((oResultado.hFeriadoNocturnas + iTOL) \ iUL) * iUL
        End If
        Return oResultado
    End Function

    ''' <summary>
    ''' Rounds a single positive value, such as 95 with TOL 5 and UL 15, giving (100 \ 15) * 15 =
    ''' 90. Zero and negative values are returned unchanged.
    ''' </summary>
    Function fAplicarUlTol(ByVal iValor As Integer, iTOL As Integer, iUL As Integer) As Integer
        fAplicarUlTol = 0
        ' With iUL = 0 the integer division throws. The empty Catch then leaves the result at the
        ' 0 assigned above.
        Try
            If iValor > 0 Then
                fAplicarUlTol = ((iValor + iTOL) \ iUL) * iUL
            Else
                fAplicarUlTol = iValor
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Looks up a concept's tolerance and unit in oLista by ID, returning them through the ByRef
    ''' arguments.
    ''' </summary>
    Sub pBuscarUL_TOL(ByVal idCpto As Long, ByVal oLista As List(Of cConcepto), ByRef iTOL As Integer, ByRef iUL As Integer)
        ' These defaults apply when no concept matches. With TOL 0 and UL 1 the rounding formula
        ' returns its input unchanged.
        iTOL = 0
        iUL = 1

        For i = 0 To oLista.Count - 1
            If oLista.Item(i).ID = idCpto Then
                iTOL = oLista.Item(i).TOL
                iUL = oLista.Item(i).UL
                ' Pushing i to Count ends the loop at the first matching concept, so later
                ' duplicates with the same ID are ignored.
                i = oLista.Count
            End If
        Next
    End Sub

End Module
