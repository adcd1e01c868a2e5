' Applies the day's anomaly justifications to an attendance result and returns the same object,
' modified in place. Each of four anomaly slots (first entry, first exit, second entry, second
' exit) is handled only when it has both an anomaly code and a justification id. For such a slot
' the justification is looked up and its export concepts are added by hours and by times. When the
' justification pays hours ("S"), the anomaly hours are moved back into normal hours with their
' night share, and the matching late, early, absence or pause counters are reduced. A final block
' pays a missed second shift when the second entry and second exit share one justification.
Partial Module modProsesamiento


    Public Function fCalcularConceptosJustificaciones(ByVal fResultado As cResultado, CNX As OleDb.OleDbConnection) As cResultado

        Dim oJustificacion As New cJustificacion

        ' Reset first so the bonus is the sum of the Premio of each justification handled in this
        ' call and does not carry over from a previous pass on the same result.
        fResultado.cPremio = 0

        With fResultado
            ' An empty code means no anomaly in this slot, and -1 means no justification was
            ' chosen; either one skips the slot.
            If Not .AnorE1 = "" And Not .justificacion1 = -1 Then
                oJustificacion = fBuscarJustificacion(.justificacion1, "", CNX)
                ' An id above zero is how a found justification is recognised. The pay and bonus
                ' steps below run outside this check, reading whatever the returned object holds.
                If oJustificacion.IDJustificacion > 0 Then

                    'aqui añado si ha calculado con unidad de tolerancia dia anterior
                    'con justificacio 600 o semejantes que es como fichaje manula anulado
                    If .AnorE1 = "T" Then
                        Dim uUL As Integer
                        Dim TOLERANCIA As Integer
                        ' Only a late first entry is adjusted here. The lookup with key 12 fills
                        ' TOLERANCIA and uUL by reference, and the adjusted hours replace
                        ' hAnormalidad1 before export, so both the export and the pay use the
                        ' adjusted value.
                        pBuscarUL_TOL(12, oConceptos, TOLERANCIA, uUL)
                        .hAnormalidad1 = fAplicarUlTol(.hAnormalidad1, TOLERANCIA, uUL)
                    End If

                    ' Hour concepts receive the anomaly hours, while times concepts always receive
                    ' a count of 1 per justified anomaly.
                    If oJustificacion.ExpoHoras.Length > 0 Then .lConceptosExpo = fSumarConceptosExpo(.lConceptosExpo, oJustificacion.IDJustificacion, True, "H", False, .hAnormalidad1)
                    If oJustificacion.ExpoVeces.Length > 0 Then .lConceptosExpo = fSumarConceptosExpo(.lConceptosExpo, oJustificacion.IDJustificacion, True, "V", False, 1)
                End If
                If oJustificacion.PagaHoras = "S" Then
                    Dim noct As Integer
                    Select Case .AnorE1
                        Case "T"
                            ' For a late entry, the late hours become normal hours with the night
                            ' share between scheduled E1 and actual Entrada1. Lateness hours and
                            ' count drop by the same amount, so an anomaly of 30 adds 30 to
                            ' hNormales and takes 30 from hTarde and 1 from vTarde. Zeroing the
                            ' anomaly keeps it from being counted again.
                            .hNormales = .hNormales + .hAnormalidad1
                            noct = fCalcularNocturnidad(.E1, .Entrada1, oAsistenciaCFG)
                            .hNocturnasNormales = .hNocturnasNormales + noct
                            .hTarde = .hTarde - .hAnormalidad1
                            .vTarde = .vTarde - 1
                            .hAnormalidad1 = 0
                        Case "A" 'cuando EntradaReal>S1
                            ' A justified absence pays the absent hours as normal and marks the
                            ' day worked. Night hours are taken over both scheduled shifts, E1 to
                            ' S1 and E2 to S2.
                            .hNormales = .hNormales + .hAusente
                            .dTrabajados = 1
                            noct = fCalcularNocturnidad(.E1, .S1, oAsistenciaCFG)
                            noct = noct + fCalcularNocturnidad(.E2, .S2, oAsistenciaCFG)
                            .hNocturnasNormales = .hNocturnasNormales + noct
                            .hAusente = 0
                            .dAusente = 0
                            .hAnormalidad1 = 0
                    End Select
                End If
                .cPremio = .cPremio + oJustificacion.Premio
            End If
            If Not .AnorS1 = "" And Not .justificacion2 = -1 Then
                oJustificacion = fBuscarJustificacion(.justificacion2, "", CNX)
                If oJustificacion.IDJustificacion > 0 Then
                    Dim TOLERANCIA As Integer
                    Dim uUL As Integer

                    ' Unlike the first slot, the early first exit is always adjusted, using key
                    ' 13, whatever its code.
                    pBuscarUL_TOL(13, oConceptos, TOLERANCIA, uUL)
                    .hAnormalidad2 = fAplicarUlTol(.hAnormalidad2, TOLERANCIA, uUL)

                    If oJustificacion.ExpoHoras.Length > 0 Then .lConceptosExpo = fSumarConceptosExpo(.lConceptosExpo, oJustificacion.IDJustificacion, True, "H", False, .hAnormalidad2)
                    If oJustificacion.ExpoVeces.Length > 0 Then .lConceptosExpo = fSumarConceptosExpo(.lConceptosExpo, oJustificacion.IDJustificacion, True, "V", False, 1)
                End If
                If oJustificacion.PagaHoras = "S" Then
                    Dim noct As Integer
                    Select Case .AnorS1
                        Case "S"
                            .hNormales = .hNormales + .hAnormalidad2
                            ' Night share runs from the actual exit Salida1 to the scheduled end
                            ' S1, the stretch that was not worked.
                            noct = fCalcularNocturnidad(.Salida1, .S1, oAsistenciaCFG)
                            .hNocturnasNormales = .hNocturnasNormales + noct
                            .hAnticipado = .hAnticipado - .hAnormalidad2
                            .vAnticipado = .vAnticipado - 1
                            .hAnormalidad2 = 0
                    End Select
                End If
                .cPremio = .cPremio + oJustificacion.Premio
            End If
            If Not .AnorE2 = "" And Not .justificacion3 = -1 Then
                oJustificacion = fBuscarJustificacion(.justificacion3, "", CNX)
                If oJustificacion.IDJustificacion > 0 Then
                    ' The second-shift slots export the anomaly hours as they stand, with no
                    ' tolerance adjustment.
                    If oJustificacion.ExpoHoras.Length > 0 Then .lConceptosExpo = fSumarConceptosExpo(.lConceptosExpo, oJustificacion.IDJustificacion, True, "H", False, .hAnormalidad3)
                    If oJustificacion.ExpoVeces.Length > 0 Then .lConceptosExpo = fSumarConceptosExpo(.lConceptosExpo, oJustificacion.IDJustificacion, True, "V", False, 1)
                End If
                If oJustificacion.PagaHoras = "S" Then
                    Dim noct As Integer
                    Select Case .AnorE2
                        'si el tema es una tarde y me han fichado la entrada
                        Case "T"
                            .hNormales = .hNormales + .hAnormalidad3
                            noct = fCalcularNocturnidad(.E2, .Entrada2, oAsistenciaCFG)
                            .hNocturnasNormales = .hNocturnasNormales + noct
                            .hTarde = .hTarde - .hAnormalidad3
                            .hAnormalidad3 = 0
                            .vTarde = .vTarde - 1
                    End Select
                End If
                .cPremio = .cPremio + oJustificacion.Premio
            End If
            If Not .AnorS2 = "" And Not .justificacion4 = -1 Then
                oJustificacion = fBuscarJustificacion(.justificacion4, "", CNX)
                If oJustificacion.IDJustificacion > 0 Then
                    If oJustificacion.ExpoHoras.Length > 0 Then .lConceptosExpo = fSumarConceptosExpo(.lConceptosExpo, oJustificacion.IDJustificacion, True, "H", False, .hAnormalidad4)
                    If oJustificacion.ExpoVeces.Length > 0 Then .lConceptosExpo = fSumarConceptosExpo(.lConceptosExpo, oJustificacion.IDJustificacion, True, "V", False, 1)
                End If
                If oJustificacion.PagaHoras = "S" Then
                    Dim noct As Integer
                    Select Case .AnorS2
                        'si salio antes de la segunda jornada debe tener
                        'si recupera la jornada y me han fichado algo
                        'para comprobar que ha trabajado si no ha cogido nada es un falta completa
                        Case "S"
                            ' Mirrors the first-exit case but uses the second shift's actual exit
                            ' Salida2 and scheduled end S2.
                            .hNormales = .hNormales + .hAnormalidad4
                            noct = fCalcularNocturnidad(.Salida2, .S2, oAsistenciaCFG)
                            .hNocturnasNormales = .hNocturnasNormales + noct
                            .hAnticipado = .hAnticipado - .hAnormalidad4
                            .vAnticipado = .vAnticipado - 1
                            .hAnormalidad4 = 0
                        Case "E"
                            ' An excess pause justified with pay is removed from both total pause
                            ' and pause excess and counted as normal hours, and one pause-excess
                            ' occurrence is cancelled.
                            .hPausa = .hPausa - .hAnormalidad4
                            .hNormales = .hNormales + .hAnormalidad4
                            .hPausaExceso = .hPausaExceso - .hAnormalidad4
                            .vPausaExceso = .vPausaExceso - 1
                            .hAnormalidad4 = 0
                            If .PausaDescontar = "R" Then .hNormales = .hNormales + .hAnormalidad4
                    End Select
                End If
                .cPremio = .cPremio + oJustificacion.Premio
            End If
            'aunque entro al trabajo y salio antes debe liquidar horas normales si tiene justificacion 
            ' The third slot above already added this justification's export concepts and bonus,
            ' so only the hours of a missed second shift are paid here.
            If Not .AnorE2 = "" Then
                If Not .AnorS2 = "" Then
                    If Not .justificacion3 = -1 Then
                        If Not .justificacion4 = -1 Then
                            ' Runs only when both second-shift anomalies exist and carry the same
                            ' justification id, so the lookup by justificacion3 also describes
                            ' slot four.
                            If .justificacion4 = .justificacion3 Then
                                oJustificacion = fBuscarJustificacion(.justificacion3, "", CNX)
                                If oJustificacion.PagaHoras = "S" Then
                                    Dim noct As Integer
                                    Select Case .AnorE2
                                        'si recupera la jornada y me han fichado algo
                                        'para comprobar que ha trabajado si no ha cogido nada es un falta completa 
                                        Case "R"
                                            ' Code "R" pays the whole second shift: the anomaly
                                            ' hours go to normal hours, and night hours are
                                            ' measured over the full scheduled span from E2 to S2.
                                            .hNormales = .hNormales + .hAnormalidad3
                                            noct = fCalcularNocturnidad(.E2, .S2, oAsistenciaCFG)
                                            .hNocturnasNormales = .hNocturnasNormales + noct
                                            .hAnormalidad3 = 0
                                    End Select
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        End With


        ' The caller receives the same instance it passed in, now holding the adjusted hours,
        ' counters, exports and bonus.
        Return fResultado

    End Function

End Module
