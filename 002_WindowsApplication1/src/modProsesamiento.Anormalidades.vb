' Turns one workday's punches into attendance anomaly codes and minute totals, and also looks up
' holidays and applicable justifications for that day. fBuscarFeriado fills the holiday fields
' that fCalcularAnormalidades reads. fCalcularAnormalidades sorts the punches and calls
' fAsignarEntradasSalidas to pick the entry and exit punches. It then sets up to four codes
' (AnorE1, AnorS1, AnorE2, AnorS2) with their hour counters. fAplicarUlTolAnormalidades and
' fAplicarNovedadesJustificacion post-process those counters and codes. Punch times are minutes,
' and dates are yyyyMMdd strings, which compare correctly as text.
Imports System.Data.OleDb
Partial Module modProsesamiento
#Region "Funciones de calculos de anormalidades"

    ''' <summary>
    ''' Codes set here: "P" (punched on a day with no scheduled entry), "A" (absent), "T" (late),
    ''' "I" (odd punch count), "S" (early exit), "R" (missing punch pair), "H" (pause outside its
    ''' window) and "E" (pause excess). Every code and counter is cleared first, so the result
    ''' depends only on this call.
    ''' </summary>
    Public Function fCalcularAnormalidades(ByVal fResultado As cResultado, ByVal fPersona As persona, ByVal auxCategoria As cCatergoria, ByVal cnx As OleDbConnection) As cResultado
        Dim oResultado As New cResultado
        Dim cmd As New OleDbCommand
        oResultado = fResultado
        ' Sorting must come before fAsignarEntradasSalidas, which takes entry and exit by position
        ' in the list.
        oResultado.Fichadas = fOrdenarFichadas(oResultado.Fichadas)

        'Se asigna las entradas y salidas de acuerdo al tipo de horario.
        oResultado = fAsignarEntradasSalidas(oResultado, fPersona)
        'inicializar valores
        oResultado.AnorE1 = ""
        oResultado.AnorS1 = ""
        oResultado.AnorE2 = ""
        oResultado.AnorS2 = ""
        oResultado.hPausa = 0
        oResultado.hPausaExceso = 0
        oResultado.vPausaExceso = 0
        oResultado.hPausaSabadoIngles = 0
        oResultado.hAnormalidad1 = 0
        oResultado.hAnormalidad2 = 0
        oResultado.hAnormalidad3 = 0
        oResultado.hAnormalidad4 = 0

        oResultado.hTarde = 0
        oResultado.hAnticipado = 0
        oResultado.hAusente = 0
        oResultado.hPausaExceso = 0
        oResultado.hPosibles = 0

        ' Types 1, 2, 4 and 5 are judged by E1 and ExE. Other types are judged by Concepto1..3 all
        ' being -1. The "P" case jumps straight to Salir, so no other code or counter is computed
        ' for that day.
        If oResultado.TipoHorario = "1" Or oResultado.TipoHorario = "2" Or oResultado.TipoHorario = "4" Or oResultado.TipoHorario = "5" Then
            If oResultado.E1 = -9999 And oResultado.ExE = -9999 And auxCategoria.ControlPSP = "S" And oResultado.Fichadas.Count > 0 Then
                oResultado.AnorE1 = "P"
                GoTo Salir
            End If
        Else
            If oResultado.Concepto1 = -1 And oResultado.Concepto2 = -1 And oResultado.Concepto3 = -1 And auxCategoria.ControlPSP = "S" And oResultado.Fichadas.Count > 0 Then
                oResultado.AnorE1 = "P"
                GoTo Salir
            End If
        End If
        'OJO
        'Busca si tiene feriado manana, si lo tiene no procesa anormalidades, solo usa horas posibles y horas feriado
        Dim bFeriado As Boolean
        bFeriado = False
        ' bFeriado gates every later check. It is true when the day has a scheduled entry (or
        ' Concepto1 = 1 for other types) and also one of these holds: idFeriado is negative,
        ' FeriadoManana is "S", or the category's ControlFeriado is "S".
        If oResultado.TipoHorario = "2" Or oResultado.TipoHorario = "1" Or oResultado.TipoHorario = "4" Or oResultado.TipoHorario = "5" Then

            If oResultado.E1 > -9999 Then
                If oResultado.idFeriado < 0 Then
                    bFeriado = True
                Else
                    If oResultado.FeriadoManana = "S" Then
                        bFeriado = True
                    Else
                        If auxCategoria.ControlFeriado = "S" Then
                            bFeriado = True
                        End If
                    End If
                End If
            End If
        Else
            ' hPosibles is only filled on this branch, from Cantidad1, and it later becomes the
            ' minutes of an "A" anomaly.
            If oResultado.Concepto1 = 1 Then
                oResultado.hPosibles = oResultado.Cantidad1
                If oResultado.idFeriado < 0 Then
                    bFeriado = True
                Else
                    If oResultado.FeriadoManana = "S" Then
                        bFeriado = True
                    Else
                        If auxCategoria.ControlFeriado = "S" Then
                            bFeriado = True
                        End If
                    End If
                End If
            End If
        End If

        'OJO
        'Verificar si la fecha de la jornada es anterior al dia de hoy, luego verificar la hora entrada1
        Dim fechaHoy As String
        ' Builds today as yyyyMMdd by slicing Now's default text form, assuming day/month/year
        ' order. This lets it compare as a string against Fecha.
        fechaHoy = Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2)
        Dim horaActual As Integer
        ' Characters 12 to 16 of the formatted current time hold HH:mm. The value from fHoraStrInt
        ' is compared directly against E1, S1 and S2.
        horaActual = fHoraStrInt(Mid(Format(Now, "dd/MM/aaaa HH:mm"), 12, 5))

        ' No punches only counts as absent once the day is past, or it is today and the scheduled
        ' entry time has been reached. Otherwise a day with no punches falls into the Else branch
        ' and gets no code.
        If oResultado.Fichadas.Count = 0 AndAlso (fechaHoy > oResultado.Fecha Or (fechaHoy = oResultado.Fecha And horaActual >= oResultado.E1)) Then
            'Verifica ausentes
            If bFeriado And auxCategoria.ControlAusencia = "S" And oResultado.TipoHorario <> "7" Then
                oResultado.AnorE1 = "A"
                oResultado.hAnormalidad1 = oResultado.hPosibles
            End If
        Else
            oResultado.hTarde = 0
            ' Lateness is measured against Entrada1, the first punch after sorting and the
            ' cross-day shift in fAsignarEntradasSalidas.
            If bFeriado And oResultado.Fichadas.Count > 0 And auxCategoria.ControlTarde = "S" Then
                'Modificado -7-7-2008
                'Verificamos si hay entradas atrasadas
                'y le damos las anormalidades vTarde y hTarde
                If oResultado.TipoHorario = "2" Or oResultado.TipoHorario = "1" Or oResultado.TipoHorario = "4" Or oResultado.TipoHorario = "5" Then
                    ' For example, E1=480, tolE1=5 and Entrada1=500 give 500 > 485, so "T" with 20
                    ' minutes. The tolerance decides whether the punch is late, but the minutes
                    ' are counted from E1, not from E1+tolE1.
                    If oResultado.Entrada1 > (oResultado.E1 + oResultado.tolE1) Then
                        oResultado.AnorE1 = "T"
                        oResultado.vTarde = 1
                        oResultado.hAnormalidad1 = oResultado.Entrada1 - oResultado.E1
                        oResultado.hTarde = oResultado.hAnormalidad1
                    End If
                Else
                    ' Shift types have no fixed E1, so EntradaTope is used as the limit. It is
                    ' only checked when it is set (above -9999).
                    If oResultado.EntradaTope > -9999 Then
                        If oResultado.Entrada1 > (oResultado.EntradaTope + oResultado.tolE1) Then
                            oResultado.AnorE1 = "T"
                            oResultado.vTarde = 1
                            oResultado.hAnormalidad1 += (oResultado.Entrada1 - oResultado.EntradaTope)
                            oResultado.hTarde = oResultado.hAnormalidad1
                        End If
                    End If
                End If
            End If

            ' An odd number of punches means one entry or exit is unpaired. "I" goes to AnorE1
            ' unless that already holds "T", in which case it goes to AnorS1.
            If oResultado.Fichadas.Count > 0 And oResultado.Fichadas.Count Mod 2 > 0 Then
                If fechaHoy > oResultado.Fecha Then
                    If oResultado.AnorE1 = "" Then
                        oResultado.AnorE1 = "I"
                    Else
                        oResultado.AnorS1 = "I"
                    End If
                Else
                    ' For today's date, "I" is only given once the day's last scheduled exit has
                    ' passed: S1 for types 2 and 5, S2 for types 1 and 4.
                    If (oResultado.TipoHorario = "2" Or oResultado.TipoHorario = "5") And horaActual >= oResultado.S1 Then
                        If oResultado.AnorE1 = "" Then
                            oResultado.AnorE1 = "I"
                        Else
                            oResultado.AnorS1 = "I"
                        End If
                    Else
                        If (oResultado.TipoHorario = "1" Or oResultado.TipoHorario = "4") And horaActual >= oResultado.S2 Then
                            If oResultado.AnorE1 = "" Then
                                oResultado.AnorE1 = "I"
                            Else
                                oResultado.AnorS1 = "I"
                            End If
                        End If
                    End If
                End If
                'Si son mortales
            Else
                ' Only reached with zero or an even number of punches. The Count > 1 test excludes
                ' the zero case.
                If bFeriado And oResultado.Fichadas.Count > 1 And auxCategoria.ControlAnticipado = "S" Then
                    'Modificado -7-7-2008
                    'Verificamos si hay salidas anticipadas
                    'y le damos las anormalidades vAnticipado y hAnticipado
                    If oResultado.TipoHorario = "2" Or oResultado.TipoHorario = "1" Or oResultado.TipoHorario = "4" Or oResultado.TipoHorario = "5" Then
                        'si es mortales que se van antes, 17/10/2013
                        '24-12-2013 si es uno de corrido tambies lo tieneque calcular
                        If oResultado.Salida1 < (oResultado.S1 - oResultado.tolS1) And fechaHoy > oResultado.Fecha Then
                            ' For example, S1=1020, tolS1=10 and Salida1=990 give 990 < 1010, so
                            ' "S" with 30 minutes. The sibling test below applies the same rule
                            ' today, once S1 has passed.
                            oResultado.AnorS1 = "S"
                            oResultado.vAnticipado = 1
                            oResultado.hAnormalidad2 = oResultado.S1 - oResultado.Salida1
                            oResultado.hAnticipado = oResultado.hAnormalidad2
                        Else
                            If oResultado.Salida1 < (oResultado.S1 - oResultado.tolS1) And horaActual >= oResultado.S1 Then
                                oResultado.AnorS1 = "S"
                                oResultado.vAnticipado = 1
                                oResultado.hAnormalidad2 = oResultado.S1 - oResultado.Salida1
                                oResultado.hAnticipado = oResultado.hAnormalidad2
                            End If
                        End If
                        ' With no second block in types 1 and 4, a later Salida2 shows the person
                        ' stayed past S1, so the early-exit result is cancelled.
                        If oResultado.E2 = -9999 And (oResultado.TipoHorario = "1" Or oResultado.TipoHorario = "4") Then
                            If oResultado.Salida2 > oResultado.S1 Then
                                oResultado.AnorS1 = ""
                                oResultado.vAnticipado = 0
                                oResultado.hAnormalidad2 = 0
                                oResultado.hAnticipado = 0
                            End If
                        End If
                    Else
                        'Para turnos
                        'Pasamos todas las fichadas a cantidad de minutos.
                        For a As Integer = 0 To oResultado.Fichadas.Count - 1
                            ' Punches dated before the workday are shifted down a day, and punches
                            ' after it are shifted up, so one shift across midnight is an
                            ' increasing number line. For example, a 22:00 punch (1320) on the
                            ' previous day becomes -120. The loop after the calculation undoes
                            ' this.
                            If oResultado.Fecha > oResultado.Fichadas(a).Fecha And oResultado.Fichadas(a).Hora >= 0 Then
                                oResultado.Fichadas(a).Hora -= 1440
                            End If
                            If oResultado.Fecha < oResultado.Fichadas(a).Fecha And oResultado.Fichadas(a).Hora <= 1440 Then
                                oResultado.Fichadas(a).Hora += 1440
                            End If
                        Next
                        '---------------------------------------
                        Dim ent As Integer
                        Dim sal As Integer
                        Dim pausa As Integer
                        pausa = 0
                        ' Despite its name, pausa collects worked minutes here. Mode "P" sums each
                        ' entry/exit pair. Any other mode takes the first punch to the last punch.
                        If oResultado.Calculo = "P" Then
                            ' Entries earlier than EntradaMinima are raised to it, so time before
                            ' the allowed start is not counted. A pair whose exit is before the
                            ' adjusted entry adds nothing.
                            For a As Integer = 0 To oResultado.Fichadas.Count - 2 Step 2
                                'Calculo de hora normales, por pares
                                'determinanos las entrada y su correpondiente salida
                                If oResultado.Fichadas(a).Hora < oResultado.EntradaMinima Then
                                    ent = oResultado.EntradaMinima
                                Else
                                    ent = oResultado.Fichadas(a).Hora
                                End If
                                sal = (oResultado.Fichadas(a + 1).Hora)

                                'acumulamos cuando la entrada sea menor que la salida
                                If ent <= sal Then
                                    pausa += (sal - ent)
                                End If
                            Next
                        Else
                            'Primera entrada y ultima salida
                            sal = oResultado.Fichadas(oResultado.Fichadas.Count - 1).Hora
                            ' Same EntradaMinima clamp, applied only to the first punch.
                            If oResultado.EntradaMinima > oResultado.Fichadas(0).Hora Then
                                ent = oResultado.EntradaMinima
                            Else
                                ent = oResultado.Fichadas(0).Hora
                            End If
                            pausa = sal - ent
                        End If

                        'aqui se determina el neto de las horas normales
                        If pausa > oResultado.Cantidad1 Then
                            ' hNormales is capped at the expected minutes Cantidad1, so extra time
                            ' never counts as normal time.
                            oResultado.hNormales = oResultado.Cantidad1
                        Else
                            oResultado.hNormales = pausa
                        End If
                        'Verificamos anticipados
                        If oResultado.Cantidad1 > oResultado.hNormales And fechaHoy > oResultado.Fecha Then
                            ' Shortfall is only flagged once the day is over. For example,
                            ' Cantidad1=480 and 450 worked minutes give 30 minutes early.
                            oResultado.hAnticipado = oResultado.Cantidad1 - pausa
                            oResultado.hAnormalidad2 = oResultado.Cantidad1 - pausa
                            oResultado.AnorS1 = "S"
                            oResultado.vAnticipado = 1
                        End If

                        '---------------------------------------------------------------------------
                        'Aqui agega lo necesario para corregir las fichas cruzadas 
                        For a As Integer = 0 To oResultado.Fichadas.Count - 1
                            ' Reverses the earlier day shift, so the stored punches keep their
                            ' original minute values.
                            If oResultado.Fecha > oResultado.Fichadas(a).Fecha Then
                                oResultado.Fichadas(a).Hora += 1440
                            End If
                            If oResultado.Fecha < oResultado.Fichadas(a).Fecha Then
                                oResultado.Fichadas(a).Hora -= 1440
                            End If
                        Next
                    End If
                End If
                If oResultado.Fichadas.Count > 0 And oResultado.Fichadas.Count > 0 And bFeriado And oResultado.Fichadas.Count < 2 Then
                    oResultado.AnorS1 = "R"
                End If
                'Determino ANORE2 R - T - AnorS2 R - S
                If bFeriado And (oResultado.TipoHorario = "1" Or oResultado.TipoHorario = "4") Then
                    'Verificamos si hay tarde ANORE2
                    If oResultado.Fichadas.Count >= 3 And auxCategoria.ControlTarde = "S" Then
                        ' Same rule as the first entry, on the third punch. The minutes are added
                        ' to hTarde and vTarde, so both blocks count.
                        If oResultado.E2 > -9999 Then
                            If oResultado.Entrada2 > (oResultado.E2 + oResultado.tolE2) Then
                                oResultado.AnorE2 = "T"
                                oResultado.vTarde = oResultado.vTarde + 1
                                oResultado.hAnormalidad3 = oResultado.Entrada2 - oResultado.E2
                                oResultado.hTarde += oResultado.hAnormalidad3
                            End If
                        End If
                    End If
                    'Verificamos R ANORE2
                    If oResultado.Fichadas.Count > 0 And oResultado.Fichadas.Count < 3 Then
                        ' With even counts on this branch, this means exactly two punches. The
                        ' second block was scheduled but never started.
                        If oResultado.E2 > -9999 Then
                            oResultado.AnorE2 = "R"
                        End If
                    End If
                    'Verificamos ANORS2 S
                    If oResultado.Fichadas.Count >= 4 And auxCategoria.ControlAnticipado = "S" Then
                        ' For example, S2=1080, tolS2=10 and Salida2=1050 give 1050 < 1070, so "S"
                        ' with 30 minutes, added to hAnticipado.
                        If oResultado.Salida2 < (oResultado.S2 - oResultado.tolS2) Then
                            oResultado.AnorS2 = "S"
                            oResultado.vAnticipado += 1
                            oResultado.hAnormalidad4 = oResultado.S2 - oResultado.Salida2
                            oResultado.hAnticipado += oResultado.hAnormalidad4
                        End If
                    End If
                    'Verificamos R ANORS2
                    If oResultado.Fichadas.Count > 0 And oResultado.Fichadas.Count < 4 Then
                        ' Fewer than four punches leave the second exit missing.
                        If oResultado.E2 > -9999 Then
                            oResultado.AnorS2 = "R"
                            If oResultado.AnorE2 = "R" Then
                                ' When the whole second block is missing, its full length is
                                ' charged. For example, E2=840 and S2=1080 give 240 minutes.
                                oResultado.hAnormalidad3 = oResultado.S2 - oResultado.E2
                            End If
                        End If
                    End If
                Else
                    If oResultado.TipoHorario = "2" Or oResultado.TipoHorario = "5" Then
                        'Verificamos PAUSA y PAUSA EXCEDESO
                        If oResultado.Fichadas.Count > 2 Then 'que la cantidad de fichadas sean mayor a 2 y pares
                            ' Pauses need at least one exit-and-return pair in the middle of the
                            ' day, so more than two punches.
                            Dim salida2 As Integer
                            Dim entrada2 As Integer
                            oResultado.hPausa = 0
                            ' Walks punches 1-2, 3-4, and so on: an odd index is going out, the
                            ' next one is coming back. With 4 punches only the pair 1-2 is read.
                            For a As Integer = 1 To oResultado.Fichadas.Count - 2 Step 2
                                salida2 = oResultado.Fichadas(a + 1).Hora
                                entrada2 = oResultado.Fichadas(a).Hora
                                'Calculamos la pausa
                                oResultado.hPausa += (salida2 - entrada2)
                                ' hPausaNocturnas is not in the reset block at the top, so it adds
                                ' to any value already in the result.
                                oResultado.hPausaNocturnas += fCalcularNocturnidad(entrada2, salida2, oAsistenciaCFG)

                                'Pausa con sabado Inglesa
                                If oResultado.SabadoIngles = "S" Then
                                    Dim ssabadoIngles As cSabadoIngles
                                    ' Minutes that fCalcularSabadoIngles returns are moved from
                                    ' hPausa to hPausaSabadoIngles. The sum of the two stays the
                                    ' full pause.
                                    ssabadoIngles = fCalcularSabadoIngles(entrada2, salida2, oAsistenciaCFG, oResultado.Fecha)
                                    If ssabadoIngles.iTotal > 0 Then
                                        oResultado.hPausaSabadoIngles += ssabadoIngles.iTotal
                                        oResultado.hPausa -= ssabadoIngles.iTotal
                                    End If
                                End If
                            Next
                            ' "H" is set when the first pause starts before PauE, or when the last
                            ' return (Count-2 on an even list) comes after PauS. Either one is
                            ' enough.
                            If bFeriado Then
                                'Determinamos AnorE2 H
                                If oResultado.Fichadas(1).Hora < oResultado.PauE And auxCategoria.ControlPausaHorario = "S" Then
                                    'Verifica si tiene fuera de hora, las pausas
                                    oResultado.AnorE2 = "H"
                                    oResultado.vPausaFueraHora = 1
                                End If
                                'Determinamos AnorE2 H por la ultima pausa
                                If oResultado.Fichadas(oResultado.Fichadas.Count - 2).Hora > oResultado.PauS And auxCategoria.ControlPausaHorario = "S" Then
                                    'Verifica si tiene fuera de hora, las pausas
                                    oResultado.AnorE2 = "H"
                                    oResultado.vPausaFueraHora = 1
                                End If

                                'Determinamos Pausa EXCESO E
                                oResultado.hPausaExceso = 0
                                'revisar error cuando tiene cero en pausa admitida
                                If oResultado.PauT < 0 Then
                                    ' A negative allowance would inflate the excess, so it is
                                    ' clamped to zero before comparing.
                                    oResultado.PauT = 0
                                End If
                                ' For example, 50 pause minutes with PauT=30 give "E" with 20
                                ' minutes. The excess is added onto hAnormalidad4, not assigned to
                                ' it.
                                If (oResultado.hPausa + oResultado.hPausaSabadoIngles) > oResultado.PauT And auxCategoria.ControlPausa = "S" Then
                                    oResultado.AnorS2 = "E"
                                    oResultado.vPausaExceso = 1
                                    oResultado.hPausaExceso = (oResultado.hPausa + oResultado.hPausaSabadoIngles) - oResultado.PauT
                                    oResultado.hAnormalidad4 += (oResultado.hPausa + oResultado.hPausaSabadoIngles) - oResultado.PauT
                                End If
                            End If
                        End If
                    End If
                End If

            End If
        End If
' Single exit point, also the target of the "P" jumps.
Salir:
        Return oResultado
    End Function

    ''' <summary>
    ''' No return type is declared, so the result comes back as Object. hAnticipado and hTarde are
    ''' changed on auxresultado, and the function returns oResultado, which was assigned from it.
    ''' </summary>
    Public Function fAplicarUlTolAnormalidades(ByVal auxresultado As cResultado)
        Dim oResultado As cResultado
        oResultado = auxresultado
        Dim TOL As Integer
        Dim UL As Integer

        ' Concept id 13 supplies the tolerance and limit for hAnticipado. pBuscarUL_TOL fills TOL
        ' and UL by reference, and they are reused for concept 12 below.
        pBuscarUL_TOL(13, oConceptos, TOL, UL)

        auxresultado.hAnticipado = fAplicarUlTol(auxresultado.hAnticipado, TOL, UL)

        pBuscarUL_TOL(12, oConceptos, TOL, UL)

        auxresultado.hTarde = fAplicarUlTol(auxresultado.hTarde, TOL, UL)

        Return oResultado
    End Function

    ''' <summary>
    ''' Fills justificacion1..4 with the nov_justificacion of matching novedades. An anomaly code
    ''' with no justification found keeps its previous justification value.
    ''' </summary>
    Public Function fAplicarNovedadesJustificacion(ByVal fResultado As cResultado, ByVal cnx As OleDbConnection) As cResultado
        Dim oResultado As New cResultado
        Dim cmd As New OleDbCommand
        Dim dtr As OleDbDataReader = Nothing

        oResultado = fResultado
        cmd.Connection = cnx
        ' Picks justification novedades for this person, or ones with nov_afecta 'E' (applied to
        ' everyone), whose range covers Fecha by string comparison. Newest idnovedad comes first.
        cmd.CommandText = "select * from novedades where nov_tipo = 'J' " & _
                         "and (idnovedad in (select idnovedad from rel_novedad_persona where idpersona = ?) or " & _
                         " nov_afecta = 'E')" & _
                         "and nov_desdestr <= ? and nov_hastastr >= ? order by idnovedad desc"
        ' OleDb matches "?" parameters by position, so these three must stay in the same order as
        ' the placeholders. A Nothing Fecha is sent as an empty string.
        cmd.Parameters.Add("?", OleDbType.Integer).Value = oResultado.idPersona
        cmd.Parameters.Add("?", OleDbType.VarWChar).Value = If(oResultado.Fecha, "")
        cmd.Parameters.Add("?", OleDbType.VarWChar).Value = If(oResultado.Fecha, "")
        ' Slots whose anomaly is empty are set to -1. The loop below only fills slots that are
        ' below zero and have a code.
        If oResultado.AnorE1 = "" Then
            oResultado.justificacion1 = -1
        End If
        If oResultado.AnorS1 = "" Then
            oResultado.justificacion2 = -1
        End If
        If oResultado.AnorE2 = "" Then
            oResultado.justificacion3 = -1
        End If
        If oResultado.AnorS2 = "" Then
            oResultado.justificacion4 = -1
        End If

        Try
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If

            dtr = cmd.ExecuteReader
            ' Each row fills at most one slot: the first of E1, S1, E2, S2 that has a code and no
            ' justification. For example, with AnorE1="T" and AnorS2="E" and rows 9 then 7, row 9
            ' goes to justificacion1 and row 7 to justificacion4.
            While dtr.Read()
                If oResultado.AnorE1 <> "" And oResultado.justificacion1 < 0 Then
                    oResultado.justificacion1 = dtr.Item("nov_justificacion")
                Else
                    If oResultado.AnorS1 <> "" And oResultado.justificacion2 < 0 Then
                        oResultado.justificacion2 = dtr.Item("nov_justificacion")
                    Else
                        If oResultado.AnorE2 <> "" And oResultado.justificacion3 < 0 Then
                            oResultado.justificacion3 = dtr.Item("nov_justificacion")
                        Else
                            If oResultado.AnorS2 <> "" And oResultado.justificacion4 < 0 Then
                                oResultado.justificacion4 = dtr.Item("nov_justificacion")
                            End If
                        End If
                    End If
                End If
            End While
            dtr.Close()

        Catch ex As Exception
            ' On any error the message is shown and the result is returned with whatever slots
            ' were already set.
            MessageBox.Show(ex.Message, "Error en la rutina fAplicarNovedadJustificacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Covers the case where the exception came after the reader opened, so it is not left
            ' open.
            If dtr IsNot Nothing AndAlso Not dtr.IsClosed Then
                dtr.Close()
            End If
        End Try

        Return oResultado
    End Function

#End Region

#Region "Funciones de calculos de vlores horas"

    ''' <summary>
    ''' Sets Entrada1, Salida1, Entrada2 and Salida2 from the sorted punches. Positions not covered
    ''' by a punch stay at -9999.
    ''' </summary>
    Public Function fAsignarEntradasSalidas(ByVal fResultado As cResultado, ByVal fPersona As persona) As cResultado
        Dim oResultado As cResultado
        'Pasamos todas las fichadas a cantidad de minutos.
        For a As Integer = 0 To fResultado.Fichadas.Count - 1
            ' Shifts punches into workday-relative minutes, as in fCalcularAnormalidades, so the
            ' picked values are comparable across midnight. For example, a 23:00 punch on the
            ' previous day (1380) becomes -60.
            If fResultado.Fecha > fResultado.Fichadas(a).Fecha And fResultado.Fichadas(a).Hora >= 0 Then
                fResultado.Fichadas(a).Hora -= 1440
            End If
            If fResultado.Fecha < fResultado.Fichadas(a).Fecha And fResultado.Fichadas(a).Hora <= 1440 Then
                fResultado.Fichadas(a).Hora += 1440
            End If
        Next

        oResultado = fResultado
        oResultado.Entrada1 = -9999
        oResultado.Salida1 = -9999
        oResultado.Entrada2 = -9999
        oResultado.Salida2 = -9999

        ' The first punch is always taken as Entrada1, whatever the schedule type.
        If oResultado.Fichadas.Count > 0 Then
            oResultado.Entrada1 = oResultado.Fichadas(0).Hora
        End If

        ' Types 1 and 4 read the punches strictly in order: entry, exit, entry, exit.
        If oResultado.TipoHorario = "1" Or oResultado.TipoHorario = "4" Then
            If oResultado.Fichadas.Count > 1 Then
                oResultado.Salida1 = oResultado.Fichadas(1).Hora
            End If
            If oResultado.Fichadas.Count > 2 Then
                oResultado.Entrada2 = oResultado.Fichadas(2).Hora
            End If
            If oResultado.Fichadas.Count > 3 Then
                oResultado.Salida2 = oResultado.Fichadas(3).Hora
            End If
            'Modificacion para hoteles
            If oResultado.Fichadas.Count > 3 And oResultado.PrimeraUltima = "S" Then
                ' When PrimeraUltima is "S", Salida2 becomes the last punch, so extra punches in
                ' the middle do not move the final exit.
                oResultado.Salida2 = oResultado.Fichadas(oResultado.Fichadas.Count - 1).Hora
            End If
            'Fin de la modificacion
        Else
            If oResultado.TipoHorario = "2" Or oResultado.TipoHorario = "5" Then
                'forzar ultima fichada sea salida
                If oResultado.Fichadas.Count > 1 And oResultado.Fichadas.Count Mod 2 = 0 Then
                    ' Types 2 and 5 take the last punch as the exit, but only for an even count.
                    ' An odd count leaves Salida1 at -9999.
                    oResultado.Salida1 = oResultado.Fichadas(oResultado.Fichadas.Count - 1).Hora
                End If
            End If
        End If


        'Pasamos todas las fichadas a cantidad de minutos.
        For a As Integer = 0 To fResultado.Fichadas.Count - 1
            ' Undoes the shift on the punch list only. The Entrada and Salida values keep the
            ' shifted minutes, such as -60.
            If fResultado.Fecha > fResultado.Fichadas(a).Fecha Then
                fResultado.Fichadas(a).Hora += 1440
            End If
            If fResultado.Fecha < fResultado.Fichadas(a).Fecha Then
                fResultado.Fichadas(a).Hora -= 1440
            End If
        Next
        Return oResultado
    End Function

#End Region

#Region "Funciones que devuelven lod anos de LOS CONCEPTOS"

    ''' <summary>
    ''' Sets idFeriado, FeriadoExtras, FeriadoNormales, FeriadoCruzaDia and FeriadoManana from the
    ''' holidays table for Fecha and the day after. If neither day has one, it uses "F" novedades
    ''' for either day.
    ''' </summary>
    Public Function fBuscarFeriado(ByVal fResultado As cResultado, ByVal idPersona As Long, ByVal CNX As OleDbConnection) As cResultado
        '-1 el feriado en esa fecha no tiene pago de horas extras
        '0 el feriado en esa fecha esta de vacaciones
        Dim oResultado As New cResultado
        Dim cmd As New OleDbCommand
        Dim dtr As OleDbDataReader = Nothing
        Dim nov As New cNovedad
        Dim strFecha As String
        Dim dFecha As Date
        Dim feriado As New cFeriado
        Dim feriadoManana As New cFeriado
        feriado.Inicializar()
        feriadoManana.Inicializar()
        oResultado = fResultado
        ' Fecha is yyyyMMdd, and this rebuilds it as dd/MM/yyyy. The conversion to Date depends on
        ' the current culture reading day/month/year.
        strFecha = Mid(oResultado.Fecha, 7, 2) & "/" & Mid(oResultado.Fecha, 5, 2) & "/" & Mid(oResultado.Fecha, 1, 4)
        dFecha = strFecha

        Try
            'BUSCAMOS FERIADO del dia que corresponde al dia de trabajo sea Diurno, Mortales o Nocturnos
            cmd.CommandText = "select * from feriados where fer_fecha = ?"
            ' The command is reused for each query, so its parameters are cleared before each one.
            cmd.Parameters.Clear()
            cmd.Parameters.Add("?", OleDbType.VarWChar).Value = strFecha
            cmd.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            dtr = cmd.ExecuteReader
            ' If several rows match, the last one read wins.
            While dtr.Read
                feriado.IDFeriado = dtr.Item("idferiado")
                feriado.PagaHsFeriado = dtr.Item("fer_pagaferiado")
                feriado.PagaHsNormales = dtr.Item("fer_paganormales")
                feriado.CruzaDia = dtr.Item("fer_cruce_dia")
            End While
            dtr.Close()

            'BUSCAMOS FERIADO MANANA
            dFecha = dFecha.AddDays(1)
            strFecha = Format(dFecha, "dd/MM/yyyy")
            ' For the next day, only holidays with fer_cruce_dia 'N' are taken.
            cmd.CommandText = "select * from feriados where fer_fecha = ? and fer_cruce_dia = 'N'"
            cmd.Parameters.Clear()
            cmd.Parameters.Add("?", OleDbType.VarWChar).Value = strFecha
            cmd.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            dtr = cmd.ExecuteReader
            While dtr.Read
                feriadoManana.IDFeriado = dtr.Item("idferiado")
                feriadoManana.PagaHsFeriado = dtr.Item("fer_pagaferiado")
                feriadoManana.PagaHsNormales = dtr.Item("fer_paganormales")
                feriadoManana.CruzaDia = dtr.Item("fer_cruce_dia")
            End While
            dtr.Close()
            ' The branches treat a negative IDFeriado as nothing found. When a vacation is found,
            ' the slot's IDFeriado becomes 0 and the loop runs again, so one of the first three
            ' branches then copies it. When nothing is found, the loop ends and leaves the result
            ' fields unchanged.
            Do
                ' Holiday on the day only: its own data is used and FeriadoManana is "N".
                If feriado.IDFeriado >= 0 And feriadoManana.IDFeriado < 0 Then
                    oResultado.idFeriado = feriado.IDFeriado
                    oResultado.FeriadoExtras = feriado.PagaHsFeriado
                    oResultado.FeriadoNormales = feriado.PagaHsNormales
                    oResultado.FeriadoCruzaDia = feriado.CruzaDia
                    oResultado.FeriadoManana = "N"
                    Exit Do
                Else
                    ' Holiday on the next day only: that holiday's data is used, with
                    ' FeriadoManana "S" and FeriadoCruzaDia forced to "N".
                    If feriado.IDFeriado < 0 And feriadoManana.IDFeriado >= 0 Then
                        oResultado.idFeriado = feriadoManana.IDFeriado
                        oResultado.FeriadoExtras = feriadoManana.PagaHsFeriado
                        oResultado.FeriadoNormales = feriadoManana.PagaHsNormales
                        oResultado.FeriadoCruzaDia = "N"
                        oResultado.FeriadoManana = "S"
                        Exit Do
                    Else
                        ' Holiday on both days: the day's data is used, with FeriadoCruzaDia
                        ' forced to "S".
                        If feriado.IDFeriado >= 0 And feriadoManana.IDFeriado >= 0 Then
                            oResultado.idFeriado = feriado.IDFeriado
                            oResultado.FeriadoExtras = feriado.PagaHsFeriado
                            oResultado.FeriadoNormales = feriado.PagaHsNormales
                            oResultado.FeriadoCruzaDia = "S"
                            oResultado.FeriadoManana = "N"
                            Exit Do
                        Else
                            If feriado.IDFeriado < 0 And feriadoManana.IDFeriado < 0 Then
                                'Buscamos si esta de vacaciones en la fecha en la que procesa
                                strFecha = Mid(oResultado.Fecha, 7, 2) & "/" & Mid(oResultado.Fecha, 5, 2) & "/" & Mid(oResultado.Fecha, 1, 4)
                                ' A vacation on the day is recorded as IDFeriado 0, carrying the
                                ' novedad's pay flags.
                                nov = fBuscarNovedadVigente(oResultado.idPersona, "F", strFecha, CNX)
                                If nov.IDNovedad > 0 Then
                                    feriado.IDFeriado = 0
                                    feriado.PagaHsFeriado = nov.FeriadoPagaExtras
                                    feriado.PagaHsNormales = nov.FeriadoPagaNormales
                                    feriado.CruzaDia = nov.FeriadoCruzaDia
                                End If

                                'Buscamos si esta de vacaciones en la fecha + 1
                                dFecha = strFecha
                                ' dFecha is rebuilt from the day's string before adding a day,
                                ' because the earlier AddDays already moved it.
                                dFecha = dFecha.AddDays(1)
                                strFecha = Format(dFecha, "dd/MM/yyyy")
                                nov = fBuscarNovedadVigente(oResultado.idPersona, "F", strFecha, CNX)
                                ' A next-day vacation only counts if it does not cross days,
                                ' matching the fer_cruce_dia filter on the holiday query.
                                If nov.IDNovedad > 0 And nov.FeriadoCruzaDia = "N" Then
                                    feriadoManana.IDFeriado = 0
                                    feriadoManana.PagaHsFeriado = nov.FeriadoPagaExtras
                                    feriadoManana.PagaHsNormales = nov.FeriadoPagaNormales
                                    feriadoManana.CruzaDia = nov.FeriadoCruzaDia
                                End If
                            End If
                        End If
                    End If
                End If
            Loop While feriado.IDFeriado = 0 Or feriadoManana.IDFeriado = 0
        Catch ex As Exception
            ' Errors are only shown. The result is returned with the fields set so far.
            MessageBox.Show(ex.Message, "funcion: fBuscarFeriado del moduloProcesamiento", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If dtr IsNot Nothing AndAlso Not dtr.IsClosed Then
                dtr.Close()
            End If
        End Try
        Return oResultado
    End Function

#End Region

End Module
