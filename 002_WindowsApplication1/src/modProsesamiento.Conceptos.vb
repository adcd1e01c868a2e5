Partial Module modProsesamiento

    ''' <summary>
    ''' Takes the day's record and returns it with the minute counters filled. The record carries
    ''' schedule bounds E1/S1 and E2/S2, an overtime window ExE/ExS, the times Entrada1/Salida1 and
    ''' Entrada2/Salida2 that are clipped against those bounds, and the raw Fichadas list. Times are
    ''' minutes, 1440 to a day, and -9999 is the value each time is tested against before it is
    ''' used. CNX is only handed on to fCalcularConceptosJustificaciones.
    ''' </summary>
    Public Function fCalcularConceptos(ByVal fResultado As cResultado, ByVal CNX As OleDb.OleDbConnection) As cResultado
        Dim tResultado As New cResultado
        ' ihE and ihS hold the span currently being measured and are overwritten by most sections
        ' below. iTOL and iUL receive the pair loaded by pBuscarUL_TOL. iSalMax and iEntMin are
        ' used only for schedule types 3 and 6.
        Dim ihE, ihS, iEntMin, iSalMax, iTOL, iUL As Integer

        ' ihE2 and ihS2 bound the second pair inside the second window. ihE1 is the Saturday start
        ' used to clip spans for types 3 and 6. hTotalConceptos collects the minutes that are
        ' later split across the three concepts.
        Dim ihE1, ihS1, ihE2, ihS2, hTotalConceptos As Integer

        ' oFeriado carries hComienzo and hFin from the holiday setup into each fCalcularFeriado
        ' call and is replaced by that call's return. Its hFeriado figures therefore describe the
        ' span it was most recently called with, and the Saturday adjustments after each holiday
        ' step read those same figures.
        Dim oSabadoIngles As New cSabadoIngles
        Dim oFeriado As New cFeriado
        Dim oPersona As New persona

        ' Counters that are filled with += below are zeroed first. Without this, a record that had
        ' already been through this function would add the new totals on top of the old ones.
        tResultado = fResultado
        tResultado.hAusente = 0
        tResultado.hNormales = 0
        tResultado.hExtrasAntes = 0
        tResultado.hExtrasPosteriores = 0
        tResultado.hExtrasIntermedias = 0
        tResultado.hExtrasId3 = 0
        tResultado.hExtrasId4 = 0
        tResultado.hExtrasId5 = 0

        tResultado.hFeriado = 0
        tResultado.hFeriadoNocturnas = 0
        tResultado.dFeriados = 0

        tResultado.hPosibles = 0
        tResultado.hReales = 0

        tResultado.hNocturnasNormales = 0
        tResultado.hNocturnas = 0

        tResultado.hNocturnasExtrasAntes = 0
        tResultado.hNocturnasExtrasIntermedias = 0
        tResultado.hNocturnasExtrasPosteriores = 0
        tResultado.hNocturnasExtrasId3 = 0
        tResultado.hNocturnasExtrasId4 = 0
        tResultado.hNocturnasExtrasId5 = 0

        tResultado.hSabadoIngles = 0
        tResultado.hSabadoInglesNocturnas = 0

        tResultado.hConcepto1 = 0
        tResultado.hConcepto2 = 0
        tResultado.hConcepto3 = 0

        tResultado.hNocturnasCpto1 = 0
        tResultado.hNocturnasCpto2 = 0
        tResultado.hNocturnasCpto3 = 0

        tResultado.hDescuento = 0

        ' Set only when idFeriado is 0 or more, FeriadoExtras is 'S' and there is at least one
        ' punch. It switches on holiday splitting for every span measured below.
        Dim bFeriadoExtras As Boolean

        ' Adds up the Saturday totals taken out of normal-hour spans (it is raised only in those
        ' sections). The discount at the end subtracts it, so minutes moved from hNormales to
        ' hSabadoIngles are not counted as missing from hPosibles.
        Dim hExtrasPositivoNegativo As Integer = 0
        ' Sum of absence, late and early minutes. It becomes the discount when concept 1's UL is 1
        ' and below its TOL.
        Dim hDescuentoHorario As Integer

        ' iEN indexes the punch list. dtEN is the record date parsed from Fecha and is used only
        ' to test for Saturday in types 3 and 6.
        Dim iEN As Integer
        Dim dtEN As Date


        'TERMINADO POSIBLES
        If tResultado.TipoHorario = "1" Or tResultado.TipoHorario = "4" Then
            ' Split schedule: both windows count when E1 and E2 are set, so windows 480-720 and
            ' 780-1020 give 240 + 240 = 480. With E2 unset, only the first window counts.
            If tResultado.E1 <> -9999 And tResultado.E2 <> -9999 Then
                tResultado.hPosibles = tResultado.S2 - tResultado.E2 + (tResultado.S1 - tResultado.E1)
            ElseIf tResultado.E1 <> -9999 And tResultado.S1 <> -9999 Then
                tResultado.hPosibles = tResultado.S1 - tResultado.E1
            End If
        ElseIf tResultado.TipoHorario = "2" Or tResultado.TipoHorario = "5" Then
            If tResultado.E1 <> -9999 And tResultado.S1 <> -9999 Then
                ' With 'N' or 'R', the pause stays inside hPosibles. Any other PausaDescontar
                ' value takes the fixed PauT out, so window 480-1020 with PauT 60 gives 480.
                If tResultado.PausaDescontar = "N" Or tResultado.PausaDescontar = "R" Then
                    tResultado.hPosibles = tResultado.S1 - tResultado.E1
                Else
                    ' An unset PauT is treated as 0. The 0 is written back to the record, so later
                    ' PauT tests see it as set.
                    If tResultado.PauT = -9999 Then tResultado.PauT = 0
                    tResultado.hPosibles = tResultado.S1 - tResultado.E1 - tResultado.PauT
                End If
            End If
        ElseIf tResultado.TipoHorario = "3" Or tResultado.TipoHorario = "6" Then
            ' Types 3 and 6 have no fixed window. Possible time is Cantidad1 only when the first
            ' concept is 1; otherwise hPosibles stays 0.
            If tResultado.Concepto1 = 1 Then
                tResultado.hPosibles = tResultado.Cantidad1
            End If
        End If

        ' Any punch marks the day worked. The flag is set here but not cleared, so with no punches
        ' it keeps whatever value the record arrived with.
        If tResultado.Fichadas.Count > 0 Then
            tResultado.dTrabajados = 1
        End If

        ' When fEsImpar returns True for the punch count, everything below is skipped. The record
        ' then comes back with its counters zeroed, apart from hPosibles and dTrabajados.
        If Not fEsImpar(tResultado.Fichadas.Count) Then
            ' AnorE1 'A' books the whole possible time as absence and as the first anomaly, and
            ' skips all punch-based work. The justification step and the final adjustments after
            ' it still run.
            If tResultado.AnorE1 = "A" Then
                tResultado.hAusente = tResultado.hPosibles
                tResultado.dAusente = 1
                tResultado.hAnormalidad1 = tResultado.hPosibles
            Else
                ' Puts every punch on the record date's minute scale. A punch dated the day before
                ' becomes negative, and one dated the day after goes past 1440: 22:00 the night
                ' before (1320) becomes -120, and 02:00 the next morning (120) becomes 1560.
                For iEN = 0 To tResultado.Fichadas.Count - 1
                    ' The Hora >= 0 and Hora <= 1440 guards stop a punch that is already on the
                    ' shifted scale from being moved a second time.
                    If tResultado.Fecha > tResultado.Fichadas.Item(iEN).Fecha And tResultado.Fichadas.Item(iEN).Hora >= 0 Then
                        tResultado.Fichadas.Item(iEN).Hora -= 1440
                    End If
                    If tResultado.Fecha < tResultado.Fichadas.Item(iEN).Fecha And tResultado.Fichadas.Item(iEN).Hora <= 1440 Then
                        tResultado.Fichadas.Item(iEN).Hora += 1440
                    End If
                Next
                ' Punches are read in order as entry/exit pairs (0-1, 2-3, ...), so real time is
                ' the sum of each exit minus its entry. Pairs 470-725 and 775-1030 give 255 + 255
                ' = 510, and the shift above keeps a pair that crosses midnight positive.
                If tResultado.Fichadas.Count > 0 Then
                    '*****************   TERMINADO TOTAL REALES
                    For iEN = 0 To tResultado.Fichadas.Count - 2 Step 2
                        tResultado.hReales += tResultado.Fichadas(iEN + 1).Hora - tResultado.Fichadas(iEN).Hora
                    Next
                End If

                bFeriadoExtras = False
                ' The holiday window set here bounds every fCalcularFeriado call for the rest of
                ' the day.
                If tResultado.idFeriado >= 0 And tResultado.FeriadoExtras = "S" And tResultado.Fichadas.Count > 0 Then
                    bFeriadoExtras = True
                    ' Both flags 'N' make the holiday the whole record day, 0 to 1440.
                    If tResultado.FeriadoManana = "N" And tResultado.FeriadoCruzaDia = "N" Then
                        oFeriado.hComienzo = 0
                        oFeriado.hFin = 1440
                    ElseIf tResultado.FeriadoManana = "N" And tResultado.FeriadoCruzaDia = "S" _
                    Or tResultado.FeriadoManana = "S" And tResultado.FeriadoCruzaDia = "S" Then
                        ' When FeriadoCruzaDia is 'S', the holiday spans from fMenorEntrada to
                        ' fMayorSalida, whatever FeriadoManana says.
                        oFeriado.hComienzo = fMenorEntrada(tResultado)
                        oFeriado.hFin = fMayorSalida(tResultado)
                    ElseIf tResultado.FeriadoManana = "S" And tResultado.FeriadoCruzaDia = "N" Then
                        ' FeriadoManana 'S' without crossing starts the holiday at 1440, so only
                        ' minutes past the end of the record's own day fall inside it.
                        oFeriado.hComienzo = 1440
                        oFeriado.hFin = fMayorSalida(tResultado)
                    End If
                End If

                ' Types 2 and 5 have one window. The counted span is the pair clipped to E1..S1:
                ' the later of Entrada1 and E1, to the earlier of Salida1 and S1.
                If (tResultado.TipoHorario = "2" Or tResultado.TipoHorario = "5") And tResultado.E1 <> -9999 Then
                    'TERMINADO NORMALES
                    If tResultado.Entrada1 <> -9999 And tResultado.Salida1 <> -9999 Then
                        ' Example: Entrada1 470 and Salida1 1030 against 480..1020 give ihE 480,
                        ' ihS 1020 and 540 normal minutes.
                        If tResultado.Entrada1 > tResultado.E1 Then
                            ihE = tResultado.Entrada1
                        Else
                            ihE = tResultado.E1
                        End If
                        If tResultado.Salida1 > tResultado.S1 Then
                            ihS = tResultado.S1
                        Else
                            ihS = tResultado.Salida1
                        End If
                        ' A pair that lies entirely outside the window gives ihS < ihE and leaves
                        ' hNormales at 0.
                        If ihS >= ihE Then
                            tResultado.hNormales = ihS - ihE
                        End If
                        ' 'T' takes the fixed PauT off the normal minutes, so 540 with PauT 60
                        ' becomes 480. Nothing is taken when no normal minutes were counted.
                        If tResultado.hNormales > 0 And tResultado.PausaDescontar = "T" And tResultado.PauT <> -9999 Then
                            tResultado.hNormales -= tResultado.PauT
                        End If
                        ' 'R' takes the recorded hPausa instead of the fixed pause.
                        If tResultado.hNormales > 0 And tResultado.PausaDescontar = "R" Then
                            tResultado.hNormales -= tResultado.hPausa
                        End If

                        'TERMINADO NORMALES NOCTURNAS 
                        tResultado.hNocturnasNormales = fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)

                        ' The same pause rule is applied to the night part, using hPausaNocturnas
                        ' for 'R'.
                        If tResultado.hNocturnasNormales > 0 And tResultado.PausaDescontar = "T" And tResultado.PauT <> -9999 Then
                            tResultado.hNocturnasNormales -= tResultado.PauT
                        End If
                        If tResultado.hNocturnasNormales > 0 And tResultado.PausaDescontar = "R" Then
                            tResultado.hNocturnasNormales -= tResultado.hPausaNocturnas
                        End If
                        ' Floored at 0 because the pause can be longer than the night minutes that
                        ' fall in the span.
                        If tResultado.hNocturnasNormales < 0 Then
                            tResultado.hNocturnasNormales = 0
                        End If


                        ' Holiday minutes inside the span move from the normal buckets to hFeriado
                        ' and hFeriadoNocturnas, so those minutes are not counted both ways.
                        If bFeriadoExtras = True Then
                            oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                            If oFeriado.hFeriado > 0 Then
                                tResultado.hNormales -= oFeriado.hFeriado
                                tResultado.hNocturnasNormales -= oFeriado.hFeriadoNocturnas
                                tResultado.hFeriado += oFeriado.hFeriado
                                tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                            End If
                        End If

                        ' Saturday-afternoon minutes move from the normal buckets to
                        ' hSabadoIngles, net of the holiday part already moved, so the same
                        ' minutes are not taken out twice. The full Saturday total also goes into
                        ' hExtrasPositivoNegativo for the discount.
                        If tResultado.SabadoIngles = "S" Then
                            oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                            If oSabadoIngles.iTotal - tResultado.hFeriado > 0 Then
                                hExtrasPositivoNegativo += oSabadoIngles.iTotal
                                tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                tResultado.hNormales -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                tResultado.hNocturnasNormales -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                            End If
                        End If

                    End If
                    '****   202007
                ElseIf (tResultado.TipoHorario = "1" Or tResultado.TipoHorario = "4") And tResultado.E1 <> -9999 _
                AndAlso (tResultado.PausaDescontar = "R" Or tResultado.PausaDescontar = "T" Or tResultado.PausaDescontar = "N") Then
                    'TERMINADO NORMALES
                    If tResultado.Entrada1 <> -9999 And tResultado.Salida1 <> -9999 Then
                        ' Types 1 and 4 with pause mode R, T or N. The first window is clipped
                        ' like the single-window case: the later of Entrada1 and E1, to the
                        ' earlier of Salida1 and S1.
                        If tResultado.Entrada1 > tResultado.E1 Then
                            ihE = tResultado.Entrada1
                        Else
                            ihE = tResultado.E1
                        End If
                        If tResultado.Salida1 > tResultado.S1 Then
                            ihS = tResultado.S1
                        Else
                            ihS = tResultado.Salida1
                        End If
                        ' Night, holiday and Saturday splits for the first window run only when
                        ' the clipped span is not empty.
                        If ihS >= ihE Then
                            tResultado.hNormales = ihS - ihE

                            'TERMINADO NORMALES NOCTURNAS 
                            tResultado.hNocturnasNormales = fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)

                            ' Holiday minutes move out of the first-window normal buckets into the
                            ' holiday totals.
                            If bFeriadoExtras = True Then
                                oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                If oFeriado.hFeriado > 0 Then
                                    tResultado.hNormales -= oFeriado.hFeriado
                                    tResultado.hNocturnasNormales -= oFeriado.hFeriadoNocturnas

                                    tResultado.hFeriado += oFeriado.hFeriado
                                    tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                End If
                            End If

                            ' Saturday minutes move out net of the holiday part, and the full
                            ' Saturday total is kept for the discount.
                            If tResultado.SabadoIngles = "S" Then
                                oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                If oSabadoIngles.iTotal - oFeriado.hFeriado > 0 Then
                                    hExtrasPositivoNegativo += oSabadoIngles.iTotal
                                    tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    tResultado.hNormales -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hNocturnasNormales -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                End If
                            End If
                        End If
                        '*** PAUSA INTERMEDIA Salida  Entrada
                        If tResultado.Salida1 > tResultado.E2 And tResultado.Salida1 < tResultado.S2 Then
                            ' A single pair that runs from the first window into the second adds
                            ' its part inside E2..S2. The span starts at the later of Entrada1 and
                            ' E2 and ends at Salida1 when the pair stops inside the second window.
                            ihS = tResultado.Salida1
                            If tResultado.Entrada1 > tResultado.E2 Then
                                ihE = tResultado.Entrada1
                            Else
                                ihE = tResultado.E2
                            End If
                            If Not (ihS - ihE) Then
                                tResultado.hNormales += ihS - ihE
                                tResultado.hNocturnasNormales += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                                If bFeriadoExtras = True Then
                                    oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                    If oFeriado.hFeriado > 0 Then
                                        tResultado.hNormales -= oFeriado.hFeriado
                                        tResultado.hNocturnasNormales -= oFeriado.hFeriadoNocturnas

                                        tResultado.hFeriado += oFeriado.hFeriado
                                        tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                    End If
                                End If

                                If tResultado.SabadoIngles = "S" Then
                                    oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                    If oSabadoIngles.iTotal - oFeriado.hFeriado > 0 Then
                                        hExtrasPositivoNegativo += oSabadoIngles.iTotal
                                        tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                        tResultado.hNormales -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hNocturnasNormales -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    End If
                                End If
                            End If
                        ElseIf tResultado.Salida1 >= tResultado.S2 And tResultado.Entrada1 < tResultado.S2 Then
                            ' When Salida1 reaches or passes S2, the span ends at S2. Pair
                            ' 470..1030 with windows 480-720 and 780-1020 adds 780..1020 = 240 to
                            ' the first window's 240, which makes 480.
                            ihS = tResultado.S2
                            If tResultado.Entrada1 > tResultado.E2 Then
                                ihE = tResultado.Entrada1
                            Else
                                ihE = tResultado.E2
                            End If
                            If Not (ihS - ihE) Then
                                tResultado.hNormales += ihS - ihE
                                tResultado.hNocturnasNormales += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                                If bFeriadoExtras = True Then
                                    oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                    If oFeriado.hFeriado > 0 Then
                                        tResultado.hNormales -= oFeriado.hFeriado
                                        tResultado.hNocturnasNormales -= oFeriado.hFeriadoNocturnas

                                        tResultado.hFeriado += oFeriado.hFeriado
                                        tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                    End If
                                End If

                                If tResultado.SabadoIngles = "S" Then
                                    oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                    If oSabadoIngles.iTotal - oFeriado.hFeriado > 0 Then
                                        hExtrasPositivoNegativo += oSabadoIngles.iTotal
                                        tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                        tResultado.hNormales -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hNocturnasNormales -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    End If
                                End If
                            End If
                        End If
                    End If
                    'CORRECCION POR CRUZA DIA********************************
                    If tResultado.Entrada2 <> -9999 And tResultado.Salida2 <> -9999 Then
                        ' The second pair is clipped to the second window. Its start is E2 when
                        ' Entrada2 is earlier, and Entrada2 when it falls inside the window.
                        If tResultado.Entrada2 < tResultado.E2 Then
                            ihE2 = tResultado.E2
                        ElseIf tResultado.Entrada2 >= tResultado.E2 And tResultado.Entrada2 < tResultado.S2 Then
                            ihE2 = tResultado.Entrada2
                        End If
                        ' Its end is S2 when the pair runs past the window, and Salida2 when it
                        ' stops at or before S2.
                        If tResultado.Entrada2 < tResultado.S2 And tResultado.Salida2 > tResultado.S2 Then
                            ihS2 = tResultado.S2
                        ElseIf tResultado.Salida2 <= tResultado.S2 Then
                            ihS2 = tResultado.Salida2
                        End If
                        ' Example: second pair 770..1030 against 780..1020 adds 240 normal
                        ' minutes. The holiday and Saturday moves then run as for the first
                        ' window.
                        If ihS2 >= ihE2 Then
                            tResultado.hNormales += ihS2 - ihE2
                            tResultado.hNocturnasNormales += fCalcularNocturnidad(ihE2, ihS2, oAsistenciaCFG)
                            If bFeriadoExtras = True Then
                                oFeriado = fCalcularFeriado(ihE2, ihS2, oFeriado)
                                If oFeriado.hFeriado > 0 Then
                                    tResultado.hNormales -= oFeriado.hFeriado
                                    tResultado.hNocturnasNormales -= oFeriado.hFeriadoNocturnas

                                    tResultado.hFeriado += oFeriado.hFeriado
                                    tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                End If
                            End If

                            If tResultado.SabadoIngles = "S" Then
                                oSabadoIngles = fCalcularSabadoIngles(ihE2, ihS2, oAsistenciaCFG, tResultado.Fecha)
                                If oSabadoIngles.iTotal - oFeriado.hFeriado > 0 Then
                                    hExtrasPositivoNegativo += oSabadoIngles.iTotal
                                    tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    tResultado.hNormales -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hNocturnasNormales -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                End If
                            End If
                        End If
                        ' A second pair that starts before S1 and ends after it also covers the
                        ' tail of the first window. Entrada2..S1 is added to normal minutes here,
                        ' separately from the clip to the second window above.
                        If tResultado.Entrada2 < tResultado.S1 And tResultado.Salida2 > tResultado.S1 Then
                            ihS2 = tResultado.S1
                            ihE2 = tResultado.Entrada2
                            tResultado.hNormales += ihS2 - ihE2
                            tResultado.hNocturnasNormales += fCalcularNocturnidad(ihE2, ihS2, oAsistenciaCFG)
                            If bFeriadoExtras = True Then
                                oFeriado = fCalcularFeriado(ihE2, ihS2, oFeriado)
                                If oFeriado.hFeriado > 0 Then
                                    tResultado.hNormales -= oFeriado.hFeriado
                                    tResultado.hNocturnasNormales -= oFeriado.hFeriadoNocturnas

                                    tResultado.hFeriado += oFeriado.hFeriado
                                    tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                End If
                            End If

                            If tResultado.SabadoIngles = "S" Then
                                oSabadoIngles = fCalcularSabadoIngles(ihE2, ihS2, oAsistenciaCFG, tResultado.Fecha)
                                If oSabadoIngles.iTotal - oFeriado.hFeriado > 0 Then
                                    hExtrasPositivoNegativo += oSabadoIngles.iTotal
                                    tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    tResultado.hNormales -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hNocturnasNormales -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                End If
                            End If
                        End If
                    End If
                End If

                '*****                                           -------  EXTRAS   --- 
                '*** EXTRAS*** ANTES
                If tResultado.AutorizacionExtras = "S" And tResultado.Fichadas.Count > 1 Then
                    ' Overtime runs only when extras are authorised ('S') and there are at least
                    ' two punches. Types 3 and 6 skip the fixed-window extras and get theirs later
                    ' through their three concepts.
                    If tResultado.TipoHorario <> "3" And tResultado.TipoHorario <> "6" Then
                        ' Early overtime needs the first entry before E1, an overtime window that
                        ' opens before E1, and a positive Ext1 concept.
                        If tResultado.Entrada1 < tResultado.E1 And tResultado.ExE <> -9999 And tResultado.ExE < tResultado.E1 And tResultado.Ext1 > 0 Then
                            ' The span starts at the later of Entrada1 and ExE.
                            If tResultado.Entrada1 < tResultado.ExE Then
                                ihE = tResultado.ExE
                            Else
                                ihE = tResultado.Entrada1
                            End If
                            ' The span ends at the earliest of ExS, E1 and Salida1. Entry 440 with
                            ' ExE 420, ExS 480 and E1 480 gives 440..480 = 40.
                            If tResultado.ExS < tResultado.E1 Then
                                ihS = tResultado.ExS
                            Else
                                ihS = tResultado.E1
                            End If
                            ' Keeps a first pair that ends before E1 from giving overtime past its
                            ' own exit.
                            If ihS > tResultado.Salida1 Then
                                ihS = tResultado.Salida1
                            End If
                            ' hExtrasAntes is assigned, while its night part is accumulated; both
                            ' start from the zero set at the top.
                            tResultado.hExtrasAntes = ihS - ihE
                            tResultado.hNocturnasExtrasAntes += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                            ' Holiday minutes in the early span move to the holiday totals.
                            If bFeriadoExtras = True Then
                                oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                If oFeriado.hFeriado > 0 Then
                                    tResultado.hExtrasAntes -= oFeriado.hFeriado
                                    tResultado.hNocturnasExtrasAntes -= oFeriado.hFeriadoNocturnas

                                    tResultado.hFeriado += oFeriado.hFeriado
                                    tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                End If
                            End If

                            '202108 INI
                            If tResultado.SabadoIngles = "S" Then
                                ' Saturday minutes in the early span move from hExtrasAntes to
                                ' hSabadoIngles, net of the holiday part taken just before.
                                oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                            End If


                            If tResultado.SabadoIngles = "S" Then
                                If oSabadoIngles.iTotal > 0 Then
                                    tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    tResultado.hExtrasAntes -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hNocturnasExtrasAntes -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                End If
                            End If


                        End If
                    End If

                    ' For punctual calculation ('P'), the early overtime gets the UL/TOL pair of
                    ' its own Ext1 concept.
                    If tResultado.Calculo = "P" Then
                        pBuscarUL_TOL(tResultado.Ext1, oConceptos, iTOL, iUL)
                        tResultado.hExtrasAntes = fAplicarUlTol(tResultado.hExtrasAntes, iTOL, iUL)
                        tResultado.hNocturnasExtrasAntes = fAplicarUlTol(tResultado.hNocturnasExtrasAntes, iTOL, iUL)

                        'START TOTAL  ********************************************** DEESCUENTO FERIADO ANTES // F && I
                        pBuscarUL_TOL(6, oConceptos, iTOL, iUL)
                        ' The holiday totals gathered so far get concept 6's pair, which was
                        ' loaded on the line before.
                        tResultado.hFeriado = fAplicarUlTol(tResultado.hFeriado, iTOL, iUL)
                        tResultado.hFeriadoNocturnas = fAplicarUlTol(tResultado.hFeriadoNocturnas, iTOL, iUL)
                        'STOP TOTAL ********************************************** DEESCUENTO FERIADO ANTES // F && I
                    End If
                    ' Early overtime is credited to the bucket named by Ext1: 3, 4 or 5 go to the
                    ' matching extras total, and 1 goes back into normal hours. Any other value
                    ' leaves it only in hExtrasAntes. The night part follows only when night hours
                    ' are enabled in oAsistenciaCFG.
                    If tResultado.Ext1 = 3 Then
                        tResultado.hExtrasId3 += tResultado.hExtrasAntes
                        If oAsistenciaCFG.Nocturnas = True Then
                            tResultado.hNocturnasExtrasId3 += tResultado.hNocturnasExtrasAntes
                        End If
                    ElseIf tResultado.Ext1 = 4 Then
                        tResultado.hExtrasId4 += tResultado.hExtrasAntes
                        If oAsistenciaCFG.Nocturnas = True Then
                            tResultado.hNocturnasExtrasId4 += tResultado.hNocturnasExtrasAntes
                        End If
                    ElseIf tResultado.Ext1 = 5 Then
                        tResultado.hExtrasId5 += tResultado.hExtrasAntes
                        If oAsistenciaCFG.Nocturnas = True Then
                            tResultado.hNocturnasExtrasId5 += tResultado.hNocturnasExtrasAntes
                        End If
                    ElseIf tResultado.Ext1 = 1 Then
                        tResultado.hNormales += tResultado.hExtrasAntes
                        If oAsistenciaCFG.Nocturnas = True Then
                            tResultado.hNocturnasNormales += tResultado.hNocturnasExtrasAntes
                        End If
                    End If

                    '*** EXTRAS*** INTERMEDIAS
                    If tResultado.TipoHorario = "1" Or tResultado.TipoHorario = "4" Then
                        '****************************************************************************************************
                        '*** INTERMEDIAS 
                        ihE = -9999
                        ' ihE and ihS start at -9999, so the shared test further down adds nothing
                        ' when no intermediate case sets them.
                        ihS = -9999
                        ' Intermediate overtime covers the gap between S1 and E2. It needs an
                        ' overtime window that opens before E2 and a positive Ext2.
                        If tResultado.ExE > -9999 And tResultado.Ext2 > 0 And tResultado.ExE < tResultado.E2 Then
                            '*** EXTRAS INTERMEDIAS FUERA DE HORARIO
                            If tResultado.Entrada2 = -9999 And tResultado.Salida2 = -9999 Then
                                ' With no second pair, the span ends at E2 unless it is cut short
                                ' below.
                                ihS = tResultado.E2
                                ' The start is the later of S1 and ExE. Example: S1 720, E2 780,
                                ' ExE 700, ExS 780 and punches 470..760 give 720..760 = 40.
                                If tResultado.Entrada1 <= tResultado.S1 And tResultado.S1 > tResultado.ExE Then
                                    ihE = tResultado.S1
                                    If tResultado.Salida1 < tResultado.E2 And tResultado.Salida1 <= tResultado.ExS Then
                                        ihS = tResultado.Salida1
                                    End If
                                ElseIf tResultado.Entrada1 <= tResultado.S1 And tResultado.S1 <= tResultado.ExE Then
                                    ihE = tResultado.ExE
                                End If
                            Else
                                ' With a second pair, the gap is first measured against that pair.
                                ' The end is the earlier of ExS and E2, and the start depends on
                                ' where Entrada2 falls.
                                If tResultado.ExS < tResultado.E2 Then
                                    ihS = tResultado.ExS
                                Else
                                    ihS = tResultado.E2
                                End If
                                '******** buscar el rango de la tolerancia contra el cruza dia de la tolerancia
                                ihE = -9999

                                ' A second entry inside the gap starts the span at the later of
                                ' Entrada2 and ExE. If that pair also ends before E2, its exit
                                ' ends the span.
                                If tResultado.Entrada2 < tResultado.E2 And tResultado.Entrada2 >= tResultado.S1 Then
                                    If tResultado.Entrada2 > tResultado.ExE Then
                                        ihE = tResultado.Entrada2
                                    Else
                                        ihE = tResultado.ExE
                                    End If
                                    '*** Evitar que se marque el final en el medio del intermedio (10-11)
                                    If tResultado.Salida2 < tResultado.E2 Then
                                        ihS = tResultado.Salida2
                                    End If
                                ElseIf tResultado.Entrada2 < tResultado.S1 Then
                                    ' A second entry before S1 means the pair covers the whole
                                    ' gap, so the span starts at the later of S1 and ExE.
                                    If tResultado.S1 > tResultado.ExE Then
                                        ihE = tResultado.S1
                                    Else
                                        ihE = tResultado.ExE
                                    End If
                                End If

                                ' This span is booked before ihE and ihS are reset below. The gap
                                ' can therefore collect minutes from both the second pair and the
                                ' first pair's overrun.
                                If ihE <> -9999 And ihS >= ihE Then
                                    tResultado.hExtrasIntermedias += ihS - ihE
                                    tResultado.hNocturnasExtrasIntermedias += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                                    If bFeriadoExtras = True Then
                                        oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                        If oFeriado.hFeriado > 0 Then
                                            tResultado.hExtrasIntermedias -= oFeriado.hFeriado
                                            tResultado.hNocturnasExtrasIntermedias -= oFeriado.hFeriadoNocturnas

                                            tResultado.hFeriado += oFeriado.hFeriado
                                            tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                        End If
                                    End If

                                    If tResultado.SabadoIngles = "S" Then
                                        oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                        If oSabadoIngles.iTotal > 0 Then
                                            tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                            tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                            tResultado.hExtrasIntermedias -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                            tResultado.hNocturnasExtrasIntermedias -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                        End If
                                    End If
                                End If

                                ' Next, the first pair is checked for running past S1 into the
                                ' gap. It counts from the later of S1 and ExE to Salida1, or to E2
                                ' if Salida1 goes past it.
                                ihS = tResultado.E2
                                ihE = -9999
                                If tResultado.Salida1 > tResultado.S1 And tResultado.Entrada1 < tResultado.S1 And tResultado.S1 >= tResultado.ExE Then
                                    ihE = tResultado.S1
                                    If tResultado.Salida1 < tResultado.E2 Then
                                        ihS = tResultado.Salida1
                                    Else
                                        ihS = tResultado.E2
                                    End If
                                ElseIf tResultado.Salida1 > tResultado.S1 And tResultado.Entrada1 < tResultado.S1 And tResultado.S1 < tResultado.ExE Then
                                    ihE = tResultado.ExE
                                    If tResultado.Salida1 < tResultado.E2 Then
                                        ihS = tResultado.Salida1
                                    Else
                                        ihS = tResultado.E2
                                    End If
                                ElseIf tResultado.Entrada1 > tResultado.S1 And tResultado.Entrada1 < tResultado.E2 Then
                                    ' A first pair that starts inside the gap counts from the
                                    ' later of Entrada1 and ExE. It ends at Salida1 when that is
                                    ' before E2, and at E2 otherwise.
                                    If tResultado.Entrada1 < tResultado.ExE Then
                                        ihE = tResultado.ExE
                                    Else
                                        ihE = tResultado.Entrada1
                                    End If
                                    If tResultado.Salida1 < tResultado.E2 Then
                                        ihS = tResultado.Salida1
                                    End If
                                End If
                            End If
                            ' Books the last span set in either branch. Holiday and Saturday parts
                            ' move out of hExtrasIntermedias as in the other sections.
                            If ihE <> -9999 And ihS >= ihE Then
                                tResultado.hExtrasIntermedias += ihS - ihE
                                tResultado.hNocturnasExtrasIntermedias += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                                If bFeriadoExtras = True Then
                                    oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                    If oFeriado.hFeriado > 0 Then
                                        tResultado.hExtrasIntermedias -= oFeriado.hFeriado
                                        tResultado.hNocturnasExtrasIntermedias -= oFeriado.hFeriadoNocturnas

                                        tResultado.hFeriado += oFeriado.hFeriado
                                        tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                    End If
                                End If

                                If tResultado.SabadoIngles = "S" Then
                                    oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                    If oSabadoIngles.iTotal > 0 Then
                                        tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                        tResultado.hExtrasIntermedias -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hNocturnasExtrasIntermedias -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    End If
                                End If
                            End If

                            ' Under 'P', the intermediate totals get Ext2's UL/TOL pair before
                            ' they are routed.
                            If tResultado.Calculo = "P" Then
                                pBuscarUL_TOL(tResultado.Ext2, oConceptos, iTOL, iUL)
                                tResultado.hExtrasIntermedias = fAplicarUlTol(tResultado.hExtrasIntermedias, iTOL, iUL)
                                tResultado.hNocturnasExtrasIntermedias = fAplicarUlTol(tResultado.hNocturnasExtrasIntermedias, iTOL, iUL)
                            End If

                            ' Routed by Ext2 in the same way as early overtime: 3, 4 or 5 to the
                            ' extras buckets, 1 to normal hours, and night parts only when night
                            ' hours are enabled.
                            If tResultado.Ext2 = 3 Then
                                tResultado.hExtrasId3 += tResultado.hExtrasIntermedias
                                If oAsistenciaCFG.Nocturnas = True Then
                                    tResultado.hNocturnasExtrasId3 += tResultado.hNocturnasExtrasIntermedias
                                End If
                            ElseIf tResultado.Ext2 = 4 Then
                                tResultado.hExtrasId4 += tResultado.hExtrasIntermedias
                                If oAsistenciaCFG.Nocturnas = True Then
                                    tResultado.hNocturnasExtrasId4 += tResultado.hNocturnasExtrasIntermedias
                                End If
                            ElseIf tResultado.Ext2 = 5 Then
                                tResultado.hExtrasId5 += tResultado.hExtrasIntermedias
                                If oAsistenciaCFG.Nocturnas = True Then
                                    tResultado.hNocturnasExtrasId5 += tResultado.hNocturnasExtrasIntermedias
                                End If
                            ElseIf tResultado.Ext2 = 1 Then
                                tResultado.hNormales += tResultado.hExtrasIntermedias
                                If oAsistenciaCFG.Nocturnas = True Then
                                    tResultado.hNocturnasNormales += tResultado.hNocturnasExtrasIntermedias
                                End If
                            End If
                        End If
                    ElseIf tResultado.TipoHorario = "2" Or tResultado.TipoHorario = "5" Then
                    End If

                    '*** EXTRAS*** POSTERIOR  ************************************************************************
                    If tResultado.TipoHorario = "2" Or tResultado.TipoHorario = "5" Then
                        '*** POSTERIOR  vs 2 horarios
                        If tResultado.Salida1 > tResultado.S1 And tResultado.ExS <> -9999 And tResultado.Ext3 > 0 And tResultado.ExS > tResultado.S1 _
                        And tResultado.E1 <> -9999 And tResultado.S1 <> -9999 Then
                            ' Types 2 and 5: later overtime ends at the earlier of Salida1 and
                            ' ExS.
                            If tResultado.Salida1 > tResultado.ExS Then
                                ihS = tResultado.ExS
                            Else
                                ihS = tResultado.Salida1
                            End If
                            ' It starts at the later of S1 and ExE. S1 1020, ExE 1020, ExS 1140
                            ' and exit 1100 give 80 minutes.
                            If tResultado.S1 > tResultado.ExE Then
                                ihE = tResultado.S1
                            Else
                                ihE = tResultado.ExE
                            End If
                            ' Assigned rather than added, so this is the first value of
                            ' hExtrasPosteriores for these types.
                            tResultado.hExtrasPosteriores = ihS - ihE
                            tResultado.hNocturnasExtrasPosteriores += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                            If bFeriadoExtras = True Then
                                oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                If oFeriado.hFeriado > 0 Then
                                    tResultado.hExtrasPosteriores -= oFeriado.hFeriado
                                    tResultado.hNocturnasExtrasPosteriores -= oFeriado.hFeriadoNocturnas

                                    tResultado.hFeriado += oFeriado.hFeriado
                                    tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                End If
                            End If

                            ' Saturday minutes move only when the Saturday total is positive and
                            ' larger than the holiday part.
                            If tResultado.SabadoIngles = "S" Then
                                oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                If oSabadoIngles.iTotal > 0 And oFeriado.hFeriado < oSabadoIngles.iTotal Then
                                    tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    tResultado.hExtrasPosteriores -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hNocturnasExtrasPosteriores -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                End If
                            End If
                            ' With pause mode 'R', the Saturday pause share comes off
                            ' hSabadoIngles after the span's Saturday minutes are added.
                            If tResultado.PausaDescontar = "R" Then
                                tResultado.hSabadoIngles -= tResultado.hPausaSabadoIngles
                            End If
                            '*** POSTERIOR --vs 2 horarios
                        End If

                    ElseIf tResultado.TipoHorario = "1" Or tResultado.TipoHorario = "4" Then

                        ' Types 1 and 4 with a second window set. The first pair running past S2
                        ' gives later overtime starting at S2.
                        If tResultado.E2 > -9999 Then
                            'EXTRAS AFUERA
                            If tResultado.Salida1 > tResultado.S2 And tResultado.ExS <> -9999 And tResultado.Ext3 > 0 _
                            And tResultado.E1 <> -9999 And tResultado.S2 <> -9999 Then
                                ' The overtime ends at the earlier of Salida1 and ExS.
                                If tResultado.Salida1 > tResultado.ExS Then
                                    ihS = tResultado.ExS
                                Else
                                    ihS = tResultado.Salida1
                                End If
                                ihE = tResultado.S2
                                tResultado.hExtrasPosteriores = ihS - ihE
                                tResultado.hNocturnasExtrasPosteriores += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)

                                If bFeriadoExtras = True Then
                                    oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                    If oFeriado.hFeriado > 0 Then
                                        tResultado.hExtrasPosteriores -= oFeriado.hFeriado
                                        tResultado.hNocturnasExtrasPosteriores -= oFeriado.hFeriadoNocturnas

                                        tResultado.hFeriado += oFeriado.hFeriado
                                        tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                    End If
                                End If

                                If tResultado.SabadoIngles = "S" Then
                                    oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                    If oSabadoIngles.iTotal > 0 And oFeriado.hFeriado < oSabadoIngles.iTotal Then
                                        tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                        tResultado.hExtrasPosteriores -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hNocturnasExtrasPosteriores -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    End If
                                End If
                                '########################### agregado 20130716
                                If tResultado.Salida2 <> -9999 And tResultado.ExS >= tResultado.Salida2 Then
                                    ihS = tResultado.Salida2
                                    ihE = tResultado.Entrada2
                                    tResultado.hExtrasPosteriores += ihS - ihE
                                    tResultado.hNocturnasExtrasPosteriores += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                                    If bFeriadoExtras = True Then
                                        oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                        If oFeriado.hFeriado > 0 Then
                                            tResultado.hExtrasPosteriores -= oFeriado.hFeriado
                                            tResultado.hNocturnasExtrasPosteriores -= oFeriado.hFeriadoNocturnas

                                            tResultado.hFeriado += oFeriado.hFeriado
                                            tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                        End If
                                    End If

                                    If tResultado.SabadoIngles = "S" Then
                                        oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                        If oSabadoIngles.iTotal > 0 And oFeriado.hFeriado < oSabadoIngles.iTotal Then
                                            tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                            tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                            tResultado.hExtrasPosteriores -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                            tResultado.hNocturnasExtrasPosteriores -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                        End If
                                    End If
                                End If
                                '########################## end   agregado 20130716
                            ElseIf tResultado.Salida2 > tResultado.S2 And tResultado.ExS <> -9999 And tResultado.Ext3 > 0 Then
                                ' Otherwise, a second pair ending after S2 gives overtime from S2
                                ' to the earlier of Salida2 and ExS.
                                If tResultado.Salida2 > tResultado.ExS Then
                                    ihS = tResultado.ExS
                                Else
                                    ihS = tResultado.Salida2
                                End If
                                ihE = tResultado.S2
                                tResultado.hExtrasPosteriores = ihS - ihE
                                tResultado.hNocturnasExtrasPosteriores += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                                If bFeriadoExtras = True Then
                                    oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                    If oFeriado.hFeriado > 0 Then
                                        tResultado.hExtrasPosteriores -= oFeriado.hFeriado
                                        tResultado.hNocturnasExtrasPosteriores -= oFeriado.hFeriadoNocturnas

                                        tResultado.hFeriado += oFeriado.hFeriado
                                        tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                    End If
                                End If

                                If tResultado.SabadoIngles = "S" Then
                                    oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                    If oSabadoIngles.iTotal > 0 And oFeriado.hFeriado < oSabadoIngles.iTotal Then
                                        tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                        tResultado.hExtrasPosteriores -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hNocturnasExtrasPosteriores -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    End If
                                End If
                            End If
                            '**************************************************************************************
                            '*** EXTRAS POSTERIOR   17000430
                        ElseIf tResultado.Salida1 > tResultado.S1 And tResultado.ExS <> -9999 And tResultado.Ext3 > 0 _
                          And tResultado.E1 <> -9999 And tResultado.S1 <> -9999 Then
                            ' Types 1 and 4 without a second window: a first pair ending after S1
                            ' gives overtime up to the earlier of Salida1 and ExS.
                            If tResultado.Salida1 > tResultado.ExS Then
                                ihS = tResultado.ExS
                            Else
                                ihS = tResultado.Salida1
                            End If
                            ' The overtime starts at the later of Entrada1 and S1, so a pair that
                            ' begins after the window counts from its own entry.
                            If tResultado.Entrada1 > tResultado.S1 Then
                                ihE = tResultado.Entrada1
                            Else
                                ihE = tResultado.S1
                            End If
                            tResultado.hExtrasPosteriores = ihS - ihE
                            tResultado.hNocturnasExtrasPosteriores += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                            If bFeriadoExtras = True Then
                                oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                If oFeriado.hFeriado > 0 Then
                                    tResultado.hExtrasPosteriores -= oFeriado.hFeriado
                                    tResultado.hNocturnasExtrasPosteriores -= oFeriado.hFeriadoNocturnas

                                    tResultado.hFeriado += oFeriado.hFeriado
                                    tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                End If
                            End If

                            If tResultado.SabadoIngles = "S" Then
                                oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                If oSabadoIngles.iTotal > 0 And oFeriado.hFeriado < oSabadoIngles.iTotal Then
                                    tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    tResultado.hExtrasPosteriores -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hNocturnasExtrasPosteriores -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                End If
                            End If
                            '########################### agregado 20130716
                            If tResultado.Salida2 <> -9999 And tResultado.ExS >= tResultado.Salida2 Then
                                ihS = tResultado.Salida2
                                ihE = tResultado.Entrada2
                                tResultado.hExtrasPosteriores += ihS - ihE
                                tResultado.hNocturnasExtrasPosteriores += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                                If bFeriadoExtras = True Then
                                    oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                    If oFeriado.hFeriado > 0 Then
                                        tResultado.hExtrasPosteriores -= oFeriado.hFeriado
                                        tResultado.hNocturnasExtrasPosteriores -= oFeriado.hFeriadoNocturnas

                                        tResultado.hFeriado += oFeriado.hFeriado
                                        tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                    End If
                                End If

                                If tResultado.SabadoIngles = "S" Then
                                    oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                    If oSabadoIngles.iTotal > 0 And oFeriado.hFeriado < oSabadoIngles.iTotal Then
                                        tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                        tResultado.hExtrasPosteriores -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hNocturnasExtrasPosteriores -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    End If
                                End If
                            End If
                            '########################## end   agregado 20130716
                            '*** EXTRAS POSTERIOR  --17000430
                        ElseIf tResultado.Salida2 > -9999 And tResultado.Salida2 > tResultado.S1 And tResultado.ExS <> -9999 And tResultado.Ext3 > 0 Then
                            ' Otherwise, a second pair ending after S1 gives overtime ending at
                            ' the earlier of Salida2 and ExS.
                            If tResultado.Salida2 > tResultado.ExS Then
                                ihS = tResultado.ExS
                            Else
                                ihS = tResultado.Salida2
                            End If
                            ' The start is the latest of S1, ExE and Entrada2. S1 720, ExE 730,
                            ' Entrada2 780, Salida2 900 and ExS 960 give 780..900 = 120.
                            If tResultado.ExE > tResultado.S1 Then
                                ihE = tResultado.ExE
                            Else
                                ihE = tResultado.S1
                            End If
                            If tResultado.Entrada2 > ihE Then
                                ihE = tResultado.Entrada2
                            End If
                            tResultado.hExtrasPosteriores = ihS - ihE
                            tResultado.hNocturnasExtrasPosteriores += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                            If bFeriadoExtras = True Then
                                oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                If oFeriado.hFeriado > 0 Then
                                    tResultado.hExtrasPosteriores -= oFeriado.hFeriado
                                    tResultado.hNocturnasExtrasPosteriores -= oFeriado.hFeriadoNocturnas

                                    tResultado.hFeriado += oFeriado.hFeriado
                                    tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                End If
                            End If

                            If tResultado.SabadoIngles = "S" Then
                                oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                If oSabadoIngles.iTotal > 0 And oFeriado.hFeriado < oSabadoIngles.iTotal Then
                                    tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    tResultado.hExtrasPosteriores -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                    tResultado.hNocturnasExtrasPosteriores -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                End If
                            End If
                        End If
                    End If

                    'REVISION POR DESCONOCIMIENTO SOBRE ESTO ANTES SE DABAN ENTRADAS Y SALIDAS TENIENDO PERMISO DE TODO EL DIA, LO QUE YA NO SUCEDE****************************************
                    If tResultado.Calculo = "P" Then
                        ' Later overtime from all the fixed-window branches is adjusted with
                        ' Ext3's pair under 'P'.
                        pBuscarUL_TOL(tResultado.Ext3, oConceptos, iTOL, iUL)
                        tResultado.hExtrasPosteriores = fAplicarUlTol(tResultado.hExtrasPosteriores, iTOL, iUL)
                        tResultado.hNocturnasExtrasPosteriores = fAplicarUlTol(tResultado.hNocturnasExtrasPosteriores, iTOL, iUL)
                    End If

                    ' Routed by Ext3 into the extras buckets or normal hours. A day with no later
                    ' overtime routes 0, since the counter was zeroed at the top.
                    If tResultado.Ext3 = 3 Then
                        tResultado.hExtrasId3 += tResultado.hExtrasPosteriores
                        If oAsistenciaCFG.Nocturnas = True Then
                            tResultado.hNocturnasExtrasId3 += tResultado.hNocturnasExtrasPosteriores
                        End If
                    ElseIf tResultado.Ext3 = 4 Then
                        tResultado.hExtrasId4 += tResultado.hExtrasPosteriores
                        If oAsistenciaCFG.Nocturnas = True Then
                            tResultado.hNocturnasExtrasId4 += tResultado.hNocturnasExtrasPosteriores
                        End If
                    ElseIf tResultado.Ext3 = 5 Then
                        tResultado.hExtrasId5 += tResultado.hExtrasPosteriores
                        If oAsistenciaCFG.Nocturnas = True Then
                            tResultado.hNocturnasExtrasId5 += tResultado.hNocturnasExtrasPosteriores
                        End If
                    ElseIf tResultado.Ext3 = 1 Then
                        tResultado.hNormales += tResultado.hExtrasPosteriores
                        If oAsistenciaCFG.Nocturnas = True Then
                            tResultado.hNocturnasNormales += tResultado.hNocturnasExtrasPosteriores
                        End If
                    End If

                    '*** POSTERIOR   Cuando no calculan dias normales y baten el ultimo EXTRA mayor al primero
                    '    ' el hExtras y el hNocturnasExrtas presentan valor cuando en realidad nunca deberian de tener porque no se calculo nada en la nujada
                    If tResultado.E1 = -9999 And tResultado.S1 = -9999 And tResultado.E2 = -9999 And tResultado.S2 = -9999 _
                    And tResultado.ExE > -9999 And tResultado.ExS > tResultado.ExE And tResultado.Ext1 = tResultado.Ext2 _
                    And tResultado.Ext1 = tResultado.Ext3 And tResultado.Ext1 > 0 _
                    And (tResultado.TipoHorario = "2" Or tResultado.TipoHorario = "5" Or tResultado.TipoHorario = "1" Or tResultado.TipoHorario = "4") Then
                        '*** POSTERIOR  
                        If tResultado.Entrada1 < tResultado.ExE Then
                            ' Reached only when no schedule bound is set, the overtime window is
                            ' valid, and Ext1, Ext2 and Ext3 name the same positive concept. The
                            ' first pair clipped to ExE..ExS becomes later overtime: ExE 480, ExS
                            ' 1080 and punches 470..1000 give 480..1000 = 520.
                            ihE = tResultado.ExE
                        Else
                            ihE = tResultado.Entrada1
                        End If
                        If tResultado.Salida1 > tResultado.ExS Then
                            ihS = tResultado.ExS
                        Else
                            ihS = tResultado.Salida1
                        End If
                        ' Assigned, so this replaces any later overtime set earlier for the day.
                        tResultado.hExtrasPosteriores = ihS - ihE
                        tResultado.hNocturnasExtrasPosteriores += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                        If bFeriadoExtras = True Then
                            oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                            If oFeriado.hFeriado > 0 Then
                                tResultado.hExtrasPosteriores -= oFeriado.hFeriado
                                tResultado.hNocturnasExtrasPosteriores -= oFeriado.hFeriadoNocturnas

                                tResultado.hFeriado += oFeriado.hFeriado
                                tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                            End If
                        End If

                        If tResultado.SabadoIngles = "S" Then
                            oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                            If oSabadoIngles.iTotal > 0 And oFeriado.hFeriado < oSabadoIngles.iTotal Then
                                tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                tResultado.hExtrasPosteriores -= oSabadoIngles.iTotal - oFeriado.hFeriado
                                tResultado.hNocturnasExtrasPosteriores -= oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                            End If
                        End If

                        '*******************************************************************************************
                        '   ***     RECALCULO  POR PAUSAS     *********************

                        If tResultado.PausaDescontar = "T" Then
                            ' Pause 'T' takes PauT off the overtime when the overtime is larger
                            ' than it, and otherwise off the Saturday minutes when those are
                            ' larger. If neither exceeds PauT, nothing is taken.
                            If tResultado.hExtrasPosteriores > tResultado.PauT Then
                                tResultado.hExtrasPosteriores -= tResultado.PauT
                            ElseIf tResultado.hSabadoIngles > tResultado.PauT Then
                                tResultado.hSabadoIngles -= tResultado.PauT
                            End If
                        End If
                        ' Pause 'R' takes both recorded pause shares off, each from its own
                        ' bucket.
                        If tResultado.PausaDescontar = "R" Then
                            tResultado.hExtrasPosteriores -= tResultado.hPausa
                            tResultado.hSabadoIngles -= tResultado.hPausaSabadoIngles
                        End If
                        '   ***   RECALCULO  POR PAUSAS  FIN   *********************

                        If tResultado.Calculo = "P" Then
                            ' Under 'P', the overtime gets Ext3's pair, and the Saturday totals
                            ' get the pair loaded by the branch that follows.
                            pBuscarUL_TOL(tResultado.Ext3, oConceptos, iTOL, iUL)
                            tResultado.hExtrasPosteriores = fAplicarUlTol(tResultado.hExtrasPosteriores, iTOL, iUL)
                            tResultado.hNocturnasExtrasPosteriores = fAplicarUlTol(tResultado.hNocturnasExtrasPosteriores, iTOL, iUL)

                            ' REGLA PARA EL Sábado Inglés ultimo concepto  _ UL_TOL SABADO
                            If oAsistenciaCFG.SabadoInglesConcepto = 3 Then
                                ' The pair loaded here decides how hSabadoIngles and its night
                                ' part are adjusted on the next two lines.
                                pBuscarUL_TOL(3, oConceptos, iTOL, iUL)
                            ElseIf tResultado.Ext3 = 4 Then
                                pBuscarUL_TOL(4, oConceptos, iTOL, iUL)
                            ElseIf tResultado.Ext3 = 5 Then
                                pBuscarUL_TOL(5, oConceptos, iTOL, iUL)
                            End If
                            ' If none of the three branches loads a pair, the Saturday totals are
                            ' adjusted with Ext3's pair, which is still in iTOL and iUL.
                            tResultado.hSabadoIngles = fAplicarUlTol(tResultado.hSabadoIngles, iTOL, iUL)
                            tResultado.hSabadoInglesNocturnas = fAplicarUlTol(tResultado.hSabadoInglesNocturnas, iTOL, iUL)

                        End If


                        ' Routed by Ext3, like the other overtime sections.
                        If tResultado.Ext3 = 3 Then
                            tResultado.hExtrasId3 += tResultado.hExtrasPosteriores
                            If oAsistenciaCFG.Nocturnas = True Then
                                tResultado.hNocturnasExtrasId3 += tResultado.hNocturnasExtrasPosteriores
                            End If
                        ElseIf tResultado.Ext3 = 4 Then
                            tResultado.hExtrasId4 += tResultado.hExtrasPosteriores
                            If oAsistenciaCFG.Nocturnas = True Then
                                tResultado.hNocturnasExtrasId4 += tResultado.hNocturnasExtrasPosteriores
                            End If
                        ElseIf tResultado.Ext3 = 5 Then
                            tResultado.hExtrasId5 += tResultado.hExtrasPosteriores
                            If oAsistenciaCFG.Nocturnas = True Then
                                tResultado.hNocturnasExtrasId5 += tResultado.hNocturnasExtrasPosteriores
                            End If
                        ElseIf tResultado.Ext3 = 1 Then
                            tResultado.hNormales += tResultado.hExtrasPosteriores
                            If oAsistenciaCFG.Nocturnas = True Then
                                tResultado.hNocturnasNormales += tResultado.hNocturnasExtrasPosteriores
                            End If
                        End If
                    End If
                End If
                '*****************  Adelante el cruza dia pero que comienza de noche  2012-10-22  implementado 2013-11-15

                If (tResultado.TipoHorario = "3" Or tResultado.TipoHorario = "6") And tResultado.Fichadas.Count > 0 Then

                    ' Types 3 and 6 split worked time across up to three concepts limited by
                    ' Cantidad1..3. Negative limits are raised to 0 so they neither shrink the cap
                    ' nor take minutes in the split.
                    If tResultado.Cantidad1 < 0 Then
                        tResultado.Cantidad1 = 0
                    End If
                    If tResultado.Cantidad2 < 0 Then
                        tResultado.Cantidad2 = 0
                    End If
                    If tResultado.Cantidad3 < 0 Then
                        tResultado.Cantidad3 = 0
                    End If

                    ' iSalMax is the most minutes the three concepts can take together. Limits
                    ' 480, 120 and 60 give 660.
                    iSalMax = tResultado.Cantidad1 + tResultado.Cantidad2 + tResultado.Cantidad3
                    '************ coloco los posible sfinal de turno
                    iEntMin = tResultado.Fichadas(0).Hora + iSalMax
                    ' iEntMin is the later of first punch plus the cap and the last punch, and it
                    ' ends Saturday spans below. First punch 400 and last punch 1100 give 1100,
                    ' not 1060.
                    If iEntMin < tResultado.Fichadas(tResultado.Fichadas.Count - 1).Hora Then
                        iEntMin = tResultado.Fichadas(tResultado.Fichadas.Count - 1).Hora
                    End If

                    ' Fecha is read as year, month and day by position and rebuilt as
                    ' day/month/year for CDate, so the parse follows the current culture's date
                    ' order.
                    dtEN = CDate(Mid(tResultado.Fecha, 7, 2) & "/" & Mid(tResultado.Fecha, 5, 2) & "/" & Mid(tResultado.Fecha, 1, 4))

                    ' On Saturdays, the Saturday span starts at the later of the first punch and
                    ' SabadoInglesInicio. On other days ihE1 keeps the default of 0.
                    If dtEN.DayOfWeek = DayOfWeek.Saturday And tResultado.Fichadas(0).Hora >= oAsistenciaCFG.SabadoInglesInicio Then
                        'nuevo cambio hora sabado ingles si la fichada primera es mayor que la calculada es la ke se  coloca
                        ihE1 = tResultado.Fichadas(0).Hora
                    End If
                    If dtEN.DayOfWeek = DayOfWeek.Saturday And tResultado.Fichadas(0).Hora < oAsistenciaCFG.SabadoInglesInicio Then
                        'nuevo cambio hora sabado ingles si la fichada primera es mayor que la calculada es la ke se  coloca
                        ihE1 = oAsistenciaCFG.SabadoInglesInicio
                    End If

                    ' Starts at 0 because the punctual loop adds to it pair by pair.
                    hTotalConceptos = 0

                    ' Punctual ('P'): each pair is counted on its own, and the pair is cut short
                    ' once the running total would pass iSalMax. With cap 480, pairs 420..720 and
                    ' 780..1080 give 300, then 780..960 for 180, which makes 480.
                    If tResultado.Calculo = "P" Then
                        '018000509
                        '*** PUNTUAL 1 horario

                        For iEN = 0 To tResultado.Fichadas.Count - 2 Step 2
                            ' A pair's start is raised to EntradaMinima when it punched earlier.
                            If tResultado.Fichadas(iEN).Hora < tResultado.EntradaMinima Then
                                ihE = tResultado.EntradaMinima
                            Else
                                ihE = tResultado.Fichadas(iEN).Hora
                            End If
                            '******************** NOTOTODO ESTO ANDA BIEN SI TRAE SOLO CUATRO FICHADAS
                            If hTotalConceptos + tResultado.Fichadas(iEN + 1).Hora - ihE > iSalMax Then
                                ' The cut end is the start plus the cap still left: 780 + 480 -
                                ' 300 = 960.
                                ihS = ihE + iSalMax - hTotalConceptos
                            Else
                                ihS = tResultado.Fichadas(iEN + 1).Hora
                            End If
                            ' An empty span, for instance one whose start was raised past its exit
                            ' by EntradaMinima, adds nothing.
                            If ihE <= ihS Then
                                ' Holiday minutes are taken back out of the running total after it
                                ' is raised, so the cap applies to the span before the holiday
                                ' split.
                                hTotalConceptos += ihS - ihE
                                tResultado.hNocturnas += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                                If bFeriadoExtras = True Then
                                    oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                                    If oFeriado.hFeriado > 0 Then
                                        hTotalConceptos -= oFeriado.hFeriado
                                        tResultado.hNocturnas -= oFeriado.hFeriadoNocturnas
                                        tResultado.hFeriado += oFeriado.hFeriado
                                        tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                                    End If
                                End If

                                ' The Saturday part is measured only on the piece of the span
                                ' between ihE1 and iEntMin. ihE and ihS are narrowed here after
                                ' the holiday step has already used them.
                                If tResultado.SabadoIngles = "S" And ihS >= ihE1 And ihE <= iEntMin Then
                                    If ihE <= ihE1 Then ihE = ihE1
                                    If ihS > ihE1 And ihS > iEntMin Then ihS = iEntMin
                                    If ihS >= ihE Then
                                        oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                                    End If
                                    ' Saturday minutes are added net of the holiday part only when
                                    ' the Saturday total is at least that holiday part.
                                    If oSabadoIngles.iTotal > 0 And oSabadoIngles.iTotal >= oFeriado.hFeriado Then
                                        tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                        tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                                    End If
                                End If
                            End If
                        Next
                    Else
                        '*** NO Puntual 1 horario
                        If tResultado.EntradaMinima > tResultado.Fichadas(0).Hora Then
                            ' Not punctual: one span from the first punch, raised to
                            ' EntradaMinima, to the last punch.
                            ihE = tResultado.EntradaMinima
                        Else
                            ihE = tResultado.Fichadas(0).Hora
                        End If
                        ' The span is capped at iSalMax after its start when the raw first-to-last
                        ' spread is larger than the cap. Punches 400..1200, cap 660 and
                        ' EntradaMinima 420 give 420..1080 = 660.
                        If tResultado.Fichadas(tResultado.Fichadas.Count - 1).Hora - tResultado.Fichadas(0).Hora > iSalMax Then
                            ihS = ihE + iSalMax
                        Else
                            ihS = tResultado.Fichadas(tResultado.Fichadas.Count - 1).Hora
                        End If

                        ' Assigned, since this mode measures a single span.
                        hTotalConceptos = ihS - ihE
                        tResultado.hNocturnas += fCalcularNocturnidad(ihE, ihS, oAsistenciaCFG)
                        If bFeriadoExtras = True Then
                            oFeriado = fCalcularFeriado(ihE, ihS, oFeriado)
                            If oFeriado.hFeriado > 0 Then
                                hTotalConceptos -= oFeriado.hFeriado
                                tResultado.hNocturnas -= oFeriado.hFeriadoNocturnas
                                tResultado.hFeriado += oFeriado.hFeriado
                                tResultado.hFeriadoNocturnas += oFeriado.hFeriadoNocturnas
                            End If
                        End If

                        ' Same Saturday narrowing to ihE1..iEntMin as in the punctual loop.
                        If tResultado.SabadoIngles = "S" And ihS >= ihE1 And ihE <= iEntMin Then
                            If ihE <= ihE1 Then ihE = ihE1
                            If ihS > ihE1 And ihS > iEntMin Then ihS = iEntMin
                            If ihS >= ihE Then
                                oSabadoIngles = fCalcularSabadoIngles(ihE, ihS, oAsistenciaCFG, tResultado.Fecha)
                            End If
                            If oSabadoIngles.iTotal > 0 And oFeriado.hFeriado <= oSabadoIngles.iTotal Then
                                tResultado.hSabadoIngles += oSabadoIngles.iTotal - oFeriado.hFeriado
                                tResultado.hSabadoInglesNocturnas += oSabadoIngles.iTotalNocturno - oFeriado.hFeriadoNocturnas
                            End If
                        End If
                    End If
                    ' Saturday minutes leave the concept total, which is floored at 0, so they are
                    ' counted only through hSabadoIngles.
                    hTotalConceptos -= tResultado.hSabadoIngles
                    If hTotalConceptos < 0 Then hTotalConceptos = 0


                    '**************************************************************
                    If hTotalConceptos > tResultado.Cantidad1 Then
                        ' The total fills the concepts in order, up to each limit. Total 650 with
                        ' limits 480, 120 and 60 gives 480, 120 and 50; minutes beyond all three
                        ' limits land in no concept.
                        tResultado.hConcepto1 = tResultado.Cantidad1
                        If hTotalConceptos - tResultado.Cantidad1 > 0 Then
                            If hTotalConceptos - tResultado.Cantidad1 > tResultado.Cantidad2 Then
                                tResultado.hConcepto2 = tResultado.Cantidad2
                                If hTotalConceptos - (tResultado.Cantidad1 + tResultado.Cantidad2) > 0 Then
                                    If hTotalConceptos - (tResultado.Cantidad1 + tResultado.Cantidad2) > tResultado.Cantidad3 Then
                                        tResultado.hConcepto3 = tResultado.Cantidad3
                                    Else
                                        tResultado.hConcepto3 = hTotalConceptos - (tResultado.Cantidad1 + tResultado.Cantidad2)
                                    End If
                                End If
                            Else
                                tResultado.hConcepto2 = hTotalConceptos - tResultado.Cantidad1
                            End If
                        End If
                    Else
                        tResultado.hConcepto1 = hTotalConceptos
                    End If

                    ' With night hours discriminated, Saturday night minutes come out of
                    ' hNocturnas before the night split and are added back after it.
                    If oAsistenciaCFG.NocturnasDiscriminar = True Then
                        tResultado.hNocturnas -= tResultado.hSabadoInglesNocturnas
                    End If

                    If oAsistenciaCFG.Nocturnas = True Then
                        ' Night minutes are split across the concepts with the same limits and
                        ' order as the total, and only when night hours are enabled.
                        If tResultado.hNocturnas > tResultado.Cantidad1 Then
                            tResultado.hNocturnasCpto1 = tResultado.Cantidad1
                            If tResultado.hNocturnas - tResultado.Cantidad1 > 0 Then
                                If tResultado.hNocturnas - tResultado.Cantidad1 > tResultado.Cantidad2 Then
                                    tResultado.hNocturnasCpto2 = tResultado.Cantidad2
                                    If tResultado.hNocturnas - (tResultado.Cantidad1 + tResultado.Cantidad2) > 0 Then
                                        If tResultado.hNocturnas - (tResultado.Cantidad1 + tResultado.Cantidad2) > tResultado.Cantidad3 Then
                                            tResultado.hNocturnasCpto3 = tResultado.Cantidad3
                                        Else
                                            tResultado.hNocturnasCpto3 = tResultado.hNocturnas - (tResultado.Cantidad1 + tResultado.Cantidad2)
                                        End If
                                    End If
                                Else
                                    tResultado.hNocturnasCpto2 = tResultado.hNocturnas - tResultado.Cantidad1
                                End If
                            End If
                        Else
                            tResultado.hNocturnasCpto1 = tResultado.hNocturnas
                        End If
                    End If
                    'sumar aca los sabadoingles nocturno con el hFeriadonocturno
                    tResultado.hNocturnas += tResultado.hFeriadoNocturnas + tResultado.hSabadoInglesNocturnas
                    ' 'P' and 'T' adjust each concept with its own UL/TOL pair, holiday with
                    ' concept 6's pair and the night total with concept 24's. Each pBuscarUL_TOL
                    ' reloads iTOL and iUL for the adjustment right after it.
                    If tResultado.Calculo = "P" Or tResultado.Calculo = "T" Then
                        pBuscarUL_TOL(tResultado.Concepto1, oConceptos, iTOL, iUL)
                        tResultado.hConcepto1 = fAplicarUlTol(tResultado.hConcepto1, iTOL, iUL)
                        tResultado.hNocturnasCpto1 = fAplicarUlTol(tResultado.hNocturnasCpto1, iTOL, iUL)
                        pBuscarUL_TOL(tResultado.Concepto2, oConceptos, iTOL, iUL)
                        tResultado.hConcepto2 = fAplicarUlTol(tResultado.hConcepto2, iTOL, iUL)
                        tResultado.hNocturnasCpto2 = fAplicarUlTol(tResultado.hNocturnasCpto2, iTOL, iUL)
                        pBuscarUL_TOL(tResultado.Concepto3, oConceptos, iTOL, iUL)
                        tResultado.hConcepto3 = fAplicarUlTol(tResultado.hConcepto3, iTOL, iUL)
                        tResultado.hNocturnasCpto3 = fAplicarUlTol(tResultado.hNocturnasCpto3, iTOL, iUL)
                        ' en marzo 2012 lo desaparezco del if de puntual

                        pBuscarUL_TOL(6, oConceptos, iTOL, iUL)
                        tResultado.hFeriado = fAplicarUlTol(tResultado.hFeriado, iTOL, iUL)
                        tResultado.hFeriadoNocturnas = fAplicarUlTol(tResultado.hFeriadoNocturnas, iTOL, iUL)

                        pBuscarUL_TOL(24, oConceptos, iTOL, iUL)
                        tResultado.hNocturnas = fAplicarUlTol(tResultado.hNocturnas, iTOL, iUL)

                    End If
                    ' Discriminated night minutes are taken out of the matching concept and out of
                    ' the holiday total, so day and night buckets do not overlap.
                    If oAsistenciaCFG.NocturnasDiscriminar = True Then
                        tResultado.hConcepto1 -= tResultado.hNocturnasCpto1
                        tResultado.hConcepto2 -= tResultado.hNocturnasCpto2
                        tResultado.hConcepto3 -= tResultado.hNocturnasCpto3
                        tResultado.hFeriado -= tResultado.hFeriadoNocturnas
                    End If

                    ' The first concept sets normal hours when it is 1; otherwise it sets an
                    ' extras bucket (3, 4 or 5) if extras are authorised. Minutes in a concept
                    ' with any other number stay only in hConceptoN.
                    If tResultado.Concepto1 = 1 Then
                        tResultado.hNormales = tResultado.hConcepto1
                        tResultado.hNocturnasNormales = tResultado.hNocturnasCpto1

                    ElseIf tResultado.AutorizacionExtras = "S" Then

                        ' The first concept assigns its bucket, replacing any fixed-window value,
                        ' while concepts 2 and 3 below add to it.
                        If tResultado.Concepto1 = 3 Then
                            tResultado.hExtrasId3 = tResultado.hConcepto1
                            tResultado.hNocturnasExtrasId3 = tResultado.hNocturnasCpto1
                        ElseIf tResultado.Concepto1 = 4 Then
                            tResultado.hExtrasId4 = tResultado.hConcepto1
                            tResultado.hNocturnasExtrasId4 = tResultado.hNocturnasCpto1
                        ElseIf tResultado.Concepto1 = 5 Then
                            tResultado.hExtrasId5 = tResultado.hConcepto1
                            tResultado.hNocturnasExtrasId5 = tResultado.hNocturnasCpto1
                        End If
                    End If

                    ' The second concept adds to normal hours or to an extras bucket by the same
                    ' rule.
                    If tResultado.Concepto2 = 1 Then
                        tResultado.hNormales += tResultado.hConcepto2
                        tResultado.hNocturnasNormales += tResultado.hNocturnasCpto2

                    ElseIf tResultado.AutorizacionExtras = "S" Then

                        If tResultado.Concepto2 = 3 Then
                            tResultado.hExtrasId3 += tResultado.hConcepto2
                            tResultado.hNocturnasExtrasId3 += tResultado.hNocturnasCpto2
                        ElseIf tResultado.Concepto2 = 4 Then
                            tResultado.hExtrasId4 += tResultado.hConcepto2
                            tResultado.hNocturnasExtrasId4 += tResultado.hNocturnasCpto2
                        ElseIf tResultado.Concepto2 = 5 Then
                            tResultado.hExtrasId5 += tResultado.hConcepto2
                            tResultado.hNocturnasExtrasId5 += tResultado.hNocturnasCpto2
                        End If
                    End If

                    ' The third concept adds by the same rule.
                    If tResultado.Concepto3 = 1 Then
                        tResultado.hNormales += tResultado.hConcepto3
                        tResultado.hNocturnasNormales += tResultado.hNocturnasCpto3

                    ElseIf tResultado.AutorizacionExtras = "S" Then

                        If tResultado.Concepto3 = 3 Then
                            tResultado.hExtrasId3 += tResultado.hConcepto3
                            tResultado.hNocturnasExtrasId3 += tResultado.hNocturnasCpto3
                        ElseIf tResultado.Concepto3 = 4 Then
                            tResultado.hExtrasId4 += tResultado.hConcepto3
                            tResultado.hNocturnasExtrasId4 += tResultado.hNocturnasCpto3
                        ElseIf tResultado.Concepto3 = 5 Then
                            tResultado.hExtrasId5 += tResultado.hConcepto3
                            tResultado.hNocturnasExtrasId5 += tResultado.hNocturnasCpto3
                        End If

                    End If

                ElseIf (tResultado.TipoHorario = "3" Or tResultado.TipoHorario = "6") And tResultado.Concepto1 = 1 Then
                    ' Types 3 and 6 without punches keep Cantidad1 as possible time when the first
                    ' concept is 1.
                    tResultado.hPosibles = tResultado.Cantidad1
                End If
            End If

            ' Justifications are applied while punch times are still shifted and before the final
            ' adjustments. The record that comes back replaces tResultado.
            tResultado = fCalcularConceptosJustificaciones(tResultado, CNX)

            ' Punch times are moved back by 1440 wherever their date differs from the record's, so
            ' Fichadas leave with their own-day minutes.
            For iEN = 0 To tResultado.Fichadas.Count - 1
                If tResultado.Fecha > tResultado.Fichadas.Item(iEN).Fecha Then
                    tResultado.Fichadas.Item(iEN).Hora += 1440
                End If
                If tResultado.Fecha < tResultado.Fichadas.Item(iEN).Fecha Then
                    tResultado.Fichadas.Item(iEN).Hora -= 1440
                End If
            Next

            ' A holiday with FeriadoNormales 'S' and FeriadoManana 'N' credits the full possible
            ' time as normal hours, replacing what the punches gave.
            If tResultado.idFeriado >= 0 And tResultado.FeriadoNormales = "S" And tResultado.FeriadoManana = "N" Then
                tResultado.hNormales = tResultado.hPosibles
            End If
            ' Under 'P', the holiday total gets concept 6's pair again at this point.
            If tResultado.hFeriado > 0 And tResultado.Calculo = "P" Then
                pBuscarUL_TOL(6, oConceptos, iTOL, iUL)
                tResultado.hFeriado = fAplicarUlTol(tResultado.hFeriado, iTOL, iUL)
            End If
            ' The same holiday condition counts one holiday day.
            If tResultado.idFeriado >= 0 And tResultado.FeriadoManana = "N" Then
                tResultado.dFeriados = 1
            End If

            ' Night normal hours get concept 2's pair before they are summed into hNocturnas.
            pBuscarUL_TOL(2, oConceptos, iTOL, iUL)
            tResultado.hNocturnasNormales = fAplicarUlTol(tResultado.hNocturnasNormales, iTOL, iUL)

            ' For the fixed-window types, hNocturnas is rebuilt from its parts, so night minutes
            ' counted in the type 3/6 path do not apply here.
            If tResultado.TipoHorario = "2" Or tResultado.TipoHorario = "1" Or tResultado.TipoHorario = "5" Or tResultado.TipoHorario = "4" Then
                tResultado.hNocturnas = tResultado.hNocturnasNormales _
                + tResultado.hNocturnasExtrasId3 + tResultado.hNocturnasExtrasId4 + tResultado.hNocturnasExtrasId5 _
                + tResultado.hFeriadoNocturnas + tResultado.hSabadoInglesNocturnas
                ' With discriminated night hours, each day bucket loses its night part, which
                ' makes the day and night totals disjoint.
                If oAsistenciaCFG.NocturnasDiscriminar = True Then
                    tResultado.hNormales -= tResultado.hNocturnasNormales
                    tResultado.hExtrasId3 -= tResultado.hNocturnasExtrasId3
                    tResultado.hExtrasId4 -= tResultado.hNocturnasExtrasId4
                    tResultado.hExtrasId5 -= tResultado.hNocturnasExtrasId5
                    tResultado.hFeriado -= tResultado.hFeriadoNocturnas
                End If
            End If

            ' Normal hours get concept 1's pair.
            pBuscarUL_TOL(1, oConceptos, iTOL, iUL)
            tResultado.hNormales = fAplicarUlTol(tResultado.hNormales, iTOL, iUL)

            ' iTOL and iUL still hold the values pBuscarUL_TOL loaded for concept 1 at the call just
            ' above. Any pBuscarUL_TOL call placed between these lines would change which concept
            ' these two tests read.
            If tResultado.hNormales > tResultado.hPosibles And iUL < iTOL Then
                tResultado.hNormales = tResultado.hPosibles
            End If
            ' When iTOL exceeds iUL, partial normal hours (above 0 but under hPosibles) lose iTOL
            ' minutes.
            If tResultado.hNormales < tResultado.hPosibles And tResultado.hNormales > 0 And iTOL > iUL Then
                tResultado.hNormales -= iTOL
            End If
            '******* Este es el descuento  para calcular el Ausente por Horario
            If iUL < iTOL And iUL = 1 Then
                hDescuentoHorario = tResultado.hAusente + tResultado.hTarde + tResultado.hAnticipado
            End If

            ' Total mode ('T') passes the record to fAplicarTotalUL once normal hours are final.
            If tResultado.Calculo = "T" Then
                tResultado = fAplicarTotalUL(tResultado)
                'termina h normales
            End If

            ' HorasFijas is added to normal hours when late plus early minutes exceed it or are
            ' zero, and not when they lie in between. HorasFijas 60 with 30 minutes late adds
            ' nothing; with 90 late it adds 60.
            If tResultado.HorasFijas > 0 And tResultado.hNormales > 0 Then
                If tResultado.hTarde + tResultado.hAnticipado > tResultado.HorasFijas Then
                    tResultado.hNormales += tResultado.HorasFijas
                ElseIf tResultado.hTarde + tResultado.hAnticipado = 0 Then
                    tResultado.hNormales += tResultado.HorasFijas
                End If

            ElseIf tResultado.HorasFijas > 0 And tResultado.hNocturnas > 0 Then
                ' With no normal hours but some night hours, HorasFijas goes to the night buckets
                ' under the same late/early rule.
                If tResultado.hTarde + tResultado.hAnticipado > tResultado.HorasFijas Then
                    tResultado.hNocturnasNormales += tResultado.HorasFijas
                    tResultado.hNocturnas += tResultado.HorasFijas
                ElseIf tResultado.hTarde + tResultado.hAnticipado = 0 Then
                    tResultado.hNocturnasNormales += tResultado.HorasFijas
                    tResultado.hNocturnas += tResultado.HorasFijas
                End If
            End If

            '***   NUEVO 2023 06 23
            pBuscarUL_TOL(oAsistenciaCFG.SabadoInglesConcepto, oConceptos, iTOL, iUL)
            ' Saturday totals are adjusted with the pair of the configured Saturday concept.
            tResultado.hSabadoIngles = fAplicarUlTol(tResultado.hSabadoIngles, iTOL, iUL)
            tResultado.hSabadoInglesNocturnas = fAplicarUlTol(tResultado.hSabadoInglesNocturnas, iTOL, iUL)

            ' With discriminated night hours, Saturday night minutes come out of hSabadoIngles
            ' before it is added to an extras bucket.
            If oAsistenciaCFG.NocturnasDiscriminar = True Then
                tResultado.hSabadoIngles -= tResultado.hSabadoInglesNocturnas
            End If

            ' Saturday minutes join the extras bucket with the configured number. For any other
            ' number they remain only in hSabadoIngles.
            If oAsistenciaCFG.SabadoInglesConcepto = 3 Then
                tResultado.hExtrasId3 += tResultado.hSabadoIngles
                tResultado.hNocturnasExtrasId3 += tResultado.hSabadoInglesNocturnas
            ElseIf oAsistenciaCFG.SabadoInglesConcepto = 4 Then
                tResultado.hExtrasId4 += tResultado.hSabadoIngles
                tResultado.hNocturnasExtrasId4 += tResultado.hSabadoInglesNocturnas
            ElseIf oAsistenciaCFG.SabadoInglesConcepto = 5 Then
                tResultado.hExtrasId5 += tResultado.hSabadoIngles
                tResultado.hNocturnasExtrasId5 += tResultado.hSabadoInglesNocturnas
            End If

            '***   NUEVO 2023 06 23

            If oAsistenciaCFG.ExtrasMaximo > 0 Then
                ' Each day extras bucket is capped at ExtrasMaximo on its own.
                If tResultado.hExtrasId3 > oAsistenciaCFG.ExtrasMaximo Then tResultado.hExtrasId3 = oAsistenciaCFG.ExtrasMaximo
                If tResultado.hExtrasId4 > oAsistenciaCFG.ExtrasMaximo Then tResultado.hExtrasId4 = oAsistenciaCFG.ExtrasMaximo
                If tResultado.hExtrasId5 > oAsistenciaCFG.ExtrasMaximo Then tResultado.hExtrasId5 = oAsistenciaCFG.ExtrasMaximo
                While tResultado.hNocturnasExtrasId3 + tResultado.hNocturnasExtrasId4 + tResultado.hNocturnasExtrasId5 > oAsistenciaCFG.ExtrasMaximo _
                And tResultado.hNocturnasExtrasId5 > 0
                    ' Night extras are capped as a group by taking minutes one at a time from
                    ' bucket 5, then from bucket 4; bucket 3 is not reduced. With a cap of 120 and
                    ' buckets of 60, 50 and 40, bucket 5 goes down to 10.
                    tResultado.hNocturnasExtrasId5 -= 1
                End While
                While tResultado.hNocturnasExtrasId3 + tResultado.hNocturnasExtrasId4 > oAsistenciaCFG.ExtrasMaximo _
                And tResultado.hNocturnasExtrasId4 > 0
                    ' Only buckets 3 and 4 are counted in this second loop, so bucket 4 can fall
                    ' further even after bucket 5 has been reduced.
                    tResultado.hNocturnasExtrasId4 -= 1
                End While
            End If

            ' A day extras bucket below ExtrasMinimo is zeroed.
            If oAsistenciaCFG.ExtrasMinimo > 0 Then
                If tResultado.hExtrasId3 < oAsistenciaCFG.ExtrasMinimo Then tResultado.hExtrasId3 = 0
                If tResultado.hExtrasId4 < oAsistenciaCFG.ExtrasMinimo Then tResultado.hExtrasId4 = 0
                If tResultado.hExtrasId5 < oAsistenciaCFG.ExtrasMinimo Then tResultado.hExtrasId5 = 0
                ' With night hours discriminated, night buckets face the same minimum.
                If oAsistenciaCFG.NocturnasDiscriminar = True Then
                    If tResultado.hNocturnasExtrasId3 < oAsistenciaCFG.ExtrasMinimo Then tResultado.hNocturnasExtrasId3 = 0
                    If tResultado.hNocturnasExtrasId4 < oAsistenciaCFG.ExtrasMinimo Then tResultado.hNocturnasExtrasId4 = 0
                    If tResultado.hNocturnasExtrasId5 < oAsistenciaCFG.ExtrasMinimo Then tResultado.hNocturnasExtrasId5 = 0
                Else
                    ' Without discrimination, a night bucket is zeroed only when its day bucket
                    ' ended at 0 or less.
                    If tResultado.hExtrasId3 <= 0 Then tResultado.hNocturnasExtrasId3 = 0
                    If tResultado.hExtrasId4 <= 0 Then tResultado.hNocturnasExtrasId4 = 0
                    If tResultado.hExtrasId5 <= 0 Then tResultado.hNocturnasExtrasId5 = 0
                End If
            End If

            ' Concept 1 is loaded again because the Saturday-afternoon call above overwrote iTOL and
            ' iUL. The iUL < iTOL test below must read the concept 1 values.
            pBuscarUL_TOL(1, oConceptos, iTOL, iUL)

            ' When concept 1's UL is 1 and below its TOL, the discount is the sum of absence,
            ' late, early and excess-pause minutes.
            If iUL < iTOL And iUL = 1 Then
                hDescuentoHorario = tResultado.hAusente + tResultado.hTarde + tResultado.hAnticipado + tResultado.hPausaExceso
                tResultado.hDescuento = hDescuentoHorario
            ElseIf oAsistenciaCFG.NocturnasDiscriminar = True Then
                ' Otherwise the discount is the shortfall from hPosibles, less the Saturday
                ' minutes moved out of normal hours. Discriminated night normal minutes were taken
                ' out of hNormales above, so they are subtracted separately: 480 possible, 400
                ' normal and 50 night normal give 30.
                tResultado.hDescuento = tResultado.hPosibles - tResultado.hNormales - tResultado.hNocturnasNormales _
                    - hExtrasPositivoNegativo
            Else
                ' Without discrimination: 480 possible, 450 normal and no Saturday minutes give
                ' 30.
                tResultado.hDescuento = tResultado.hPosibles - tResultado.hNormales - hExtrasPositivoNegativo
            End If

            ' A surplus of worked time would make the discount negative, so it is floored at 0.
            If tResultado.hDescuento < 0 Then
                tResultado.hDescuento = 0
            End If

            ' A holiday with FeriadoManana 'N' has no discount at all.
            If tResultado.idFeriado >= 0 And tResultado.FeriadoManana = "N" Then
                tResultado.hDescuento = 0
            End If

            ' The subtractions above can push buckets below 0, so the main counters are floored at
            ' 0 before return. hSabadoIngles and the concept fields are not floored here.
            If tResultado.hNormales < 0 Then tResultado.hNormales = 0
            If tResultado.hNocturnasNormales < 0 Then tResultado.hNocturnasNormales = 0
            If tResultado.hExtrasPosteriores < 0 Then tResultado.hExtrasPosteriores = 0
            If tResultado.hExtrasIntermedias < 0 Then tResultado.hExtrasIntermedias = 0
            If tResultado.hExtrasAntes < 0 Then tResultado.hExtrasAntes = 0
            If tResultado.hFeriado < 0 Then tResultado.hFeriado = 0
            If tResultado.hFeriadoNocturnas < 0 Then tResultado.hFeriadoNocturnas = 0
            If tResultado.hPosibles < 0 Then tResultado.hPosibles = 0
            If tResultado.hReales < 0 Then tResultado.hReales = 0
            If tResultado.hNocturnas < 0 Then
                tResultado.hNocturnas = 0
            End If

            If tResultado.hNocturnasExtrasAntes < 0 Then tResultado.hNocturnasExtrasAntes = 0
            If tResultado.hNocturnasExtrasIntermedias < 0 Then tResultado.hNocturnasExtrasIntermedias = 0
            If tResultado.hNocturnasExtrasPosteriores < 0 Then tResultado.hNocturnasExtrasPosteriores = 0

            ' Extras buckets are floored last, after the limits and minimums above.
            If tResultado.hExtrasId3 < 0 Then tResultado.hExtrasId3 = 0
            If tResultado.hExtrasId4 < 0 Then tResultado.hExtrasId4 = 0
            If tResultado.hExtrasId5 < 0 Then tResultado.hExtrasId5 = 0
        End If

        ' When the main block ran, this is the record returned by
        ' fCalcularConceptosJustificaciones with the later adjustments applied.
        Return tResultado

    End Function
End Module
