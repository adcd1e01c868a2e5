' Builds a per-person absence statistics table in the local Jet database reportes.mdb, found in
' the folder the application runs from. pRptEstadisticaDetallePersona first drops and recreates
' rptEstadisticaDetallada with one column per justification in the filter. It then reads result
' rows ordered by person and date, rebuilds each day's result from its punches, category and
' person, and runs it through the anomaly and concept calculations. Totals build up while the
' person stays the same and are written as one row each time the person changes, then once more
' for the last person, followed by a fixed 'zz' row. The category and person objects it fills,
' oCategoria and oPersona, live outside this method and are overwritten on every row.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Drawing.Imaging

Partial Public Class FormReportesAsis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sComando must be a query an ORDER BY clause can be appended to. oFiltro.listaJustificaciones
    ''' sets the dynamic columns, and oFiltro.Justificacion is left out of absence hours. CNX is
    ''' opened here when closed but is never closed by this method.
    ''' </summary>
    Private Sub pRptEstadisticaDetallePersona(ByVal sComando As String, ByVal oFiltro As cFiltroReporte, ByVal CNX As System.Data.OleDb.OleDbConnection)

        ' dtrReader walks the result rows, while dtrFichada is opened and closed once for each of
        ' those rows to read its punches.
        Dim dtrReader As OleDbDataReader = Nothing
        Dim dtrFichada As OleDbDataReader = Nothing
        Dim cmdFichada As OleDbCommand = New OleDbCommand
        Dim cmdRPT As OleDbCommand = New OleDbCommand
        Dim cmdGeneral As OleDbCommand = New OleDbCommand
        ' cnxRPT points at the report database and belongs to this method alone; the Finally block
        ' closes and disposes it.
        Dim cnxRPT As OleDbConnection = New OleDbConnection

        ' oResultadoAcumulado sums the absence rows of the current person, while oResultado is
        ' reinitialised and refilled for every row read.
        Dim oResultadoAcumulado As cResultado = New cResultado
        Dim oResultado As cResultado = New cResultado

        cmdGeneral.Connection = CNX
        cmdFichada.Connection = CNX
        cnxRPT.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\reportes.mdb;"
        cmdRPT.Connection = cnxRPT


        Dim oFichada As cFichada
        Dim i As Integer
        Dim k As Integer

        ' Per-person counters in the integer time unit fHoraIntStrAvz formats: lTotal sums
        ' hNormales of every row, lAusentismo sums absence hours not justified with
        ' oFiltro.Justificacion, and lNormales holds the part of those whose justification is not
        ' listed; lNormales is written to hsOTRAS, not to hsNormales.
        Dim lNormales As Long
        Dim lAusentismo As Long
        Dim lTotal As Long

        Dim bAusenciaJustificada As Boolean
        Dim sCommand As String
        Dim sPersona As String
        Dim iPorcNormales As Integer
        Dim iPorcAusentismo As Integer
        Dim sHeader As String

        ' The table is rebuilt on every run because its justification columns depend on the
        ' filter; a failed DROP is only shown, and the CREATE is still tried.
        If fControlTabla("rptEstadisticaDetallada", cnxRPT) = True Then
            cmdGeneral.CommandText = "DROP TABLE rptEstadisticaDetallada"
            cmdGeneral.Connection = cnxRPT
            If cnxRPT.State = ConnectionState.Closed Then cnxRPT.Open()
            Try
                cmdGeneral.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("error haciendo DROP a la tabla rptEstadisticaDetalle. Error: " & ex.Message)
            End Try
        End If


        ' sHeader collects the same column names in the same order as the CREATE so each INSERT
        ' can list them; for codes VAC and ENF the table ends with VAC TEXT(8), ENF TEXT(8),
        ' hsOTRAS TEXT(8) and sHeader is ", VAC, ENF, hsOTRAS", so each Codigo must be a distinct,
        ' usable Jet column name or the CREATE fails.
        sHeader = ""
        sCommand = "CREATE TABLE rptEstadisticaDetallada (persona TEXT(40), hsNormales TEXT(40), hsAusentismo TEXT(8), porNormales TEXT(5), porAusentismo TEXT(5)"
        For i = 0 To (oFiltro.listaJustificaciones.Count - 1)
            sCommand = sCommand & ", " & oFiltro.listaJustificaciones.Item(i).Codigo & " TEXT(8) "
            sHeader = sHeader & ", " & oFiltro.listaJustificaciones.Item(i).Codigo
        Next

        sCommand = sCommand & ", hsOTRAS TEXT(8));"
        sHeader = sHeader & ", hsOTRAS"
        cmdGeneral.CommandText = sCommand
        cmdGeneral.Connection = cnxRPT
        If cnxRPT.State = ConnectionState.Closed Then cnxRPT.Open()
        Try
            cmdGeneral.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("error haciendo CREATE de tabla rptEstadisticaDetalle. cmd: " & sCommand & ". Error: " & ex.Message)
        End Try


        'CARGO EN MEMORIA LA LISTA DE CONCEPTOS PARA NO HACER DOBLE PROCESAMIENTO
        Try
            oResultadoAcumulado.lConceptosExpo = New System.Collections.Generic.List(Of cConceptoExpo)
            oResultado.lConceptosExpo = New System.Collections.Generic.List(Of cConceptoExpo)

            oResultadoAcumulado.lConceptosExpo = fCargarConceptosExpo(CNX, False)
            oResultado.lConceptosExpo = fCargarConceptosExpo(CNX, False)
            oResultadoAcumulado.idPersona = -1
        Catch ex As Exception
            MessageBox.Show("error cargando la lista de conceptosa memoria. Error: " & ex.Message)
        End Try

        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            If cnxRPT.State = ConnectionState.Closed Then cnxRPT.Open()

            cmdGeneral.Connection = oCNX
            ' Ordering by person and then date keeps each person's rows together; the grouping
            ' below writes a row whenever idPersona changes, so with unordered rows one person
            ' would be split over several report rows.
            cmdGeneral.CommandText = sComando & " order by res_idpersona, res_fecha"
            dtrReader = cmdGeneral.ExecuteReader()

            oResultadoAcumulado.Inicializar()
            ' -1 marks that no person has been seen yet, so the first valid row opens a group
            ' instead of writing an empty one.
            oResultadoAcumulado.idPersona = -1


            Do While dtrReader.Read

                ' Lets the form repaint and handle input between rows, since the whole loop runs
                ' on the UI thread.
                Application.DoEvents()

                oResultado.Inicializar()

                ' Each nullable column is copied only when present; the flag columns further down
                ' fall back to "N" and Observacion to an empty string, while the rest keep
                ' whatever Inicializar set.
                oResultado.ID = dtrReader("idresultado")

                If Not IsDBNull(dtrReader("res_anore1")) Then
                    oResultado.AnorE1 = dtrReader("res_anore1")
                End If

                If Not IsDBNull(dtrReader("res_anore2")) Then
                    oResultado.AnorE2 = dtrReader("res_anore2")
                End If

                If Not IsDBNull(dtrReader("res_anors1")) Then
                    oResultado.AnorS1 = dtrReader("res_anors1")
                End If

                If Not IsDBNull(dtrReader("res_anors2")) Then
                    oResultado.AnorS2 = dtrReader("res_anors2")
                End If

                If Not IsDBNull(dtrReader("res_calculo")) Then
                    oResultado.Calculo = dtrReader("res_calculo")
                End If

                If Not IsDBNull(dtrReader("res_cantidad1")) Then
                    oResultado.Cantidad1 = dtrReader("res_cantidad1")
                End If

                If Not IsDBNull(dtrReader("res_cantidad2")) Then
                    oResultado.Cantidad2 = dtrReader("res_cantidad2")
                End If

                If Not IsDBNull(dtrReader("res_cantidad3")) Then
                    oResultado.Cantidad3 = dtrReader("res_cantidad3")
                End If

                If Not IsDBNull(dtrReader("res_concepto1")) Then
                    oResultado.Concepto1 = dtrReader("res_concepto1")
                End If

                If Not IsDBNull(dtrReader("res_concepto2")) Then
                    oResultado.Concepto2 = dtrReader("res_concepto2")
                End If

                If Not IsDBNull(dtrReader("res_concepto3")) Then
                    oResultado.Concepto3 = dtrReader("res_concepto3")
                End If

                If Not IsDBNull(dtrReader("res_e1")) Then
                    oResultado.E1 = dtrReader("res_e1")
                End If

                If Not IsDBNull(dtrReader("res_e2")) Then
                    oResultado.E2 = dtrReader("res_e2")
                End If

                If Not IsDBNull(dtrReader("res_entrada_tope")) Then
                    oResultado.EntradaTope = dtrReader("res_entrada_tope")
                End If

                If Not IsDBNull(dtrReader("res_exe")) Then
                    oResultado.ExE = dtrReader("res_exe")
                End If

                If Not IsDBNull(dtrReader("res_exs")) Then
                    oResultado.ExS = dtrReader("res_exs")
                End If

                If Not IsDBNull(dtrReader("res_ext1")) Then
                    oResultado.Ext1 = dtrReader("res_ext1")
                End If

                If Not IsDBNull(dtrReader("res_ext2")) Then
                    oResultado.Ext2 = dtrReader("res_ext2")
                End If

                If Not IsDBNull(dtrReader("res_ext3")) Then
                    oResultado.Ext3 = dtrReader("res_ext3")
                End If

                If Not IsDBNull(dtrReader("res_fecha")) Then
                    oResultado.Fecha = dtrReader("res_fecha")
                End If

                If Not IsDBNull(dtrReader("res_idferiado")) Then
                    oResultado.idFeriado = dtrReader("res_idferiado")
                End If

                If Not IsDBNull(dtrReader("res_feriadoextras")) Then
                    oResultado.FeriadoExtras = dtrReader("res_feriadoextras")
                End If

                If Not IsDBNull(dtrReader("res_feriadonormales")) Then
                    oResultado.FeriadoNormales = dtrReader("res_feriadonormales")
                End If

                If Not IsDBNull(dtrReader("res_idpersona")) Then
                    oResultado.idPersona = dtrReader("res_idpersona")
                End If

                If Not IsDBNull(dtrReader("res_paue")) Then
                    oResultado.PauE = dtrReader("res_paue")
                End If

                If Not IsDBNull(dtrReader("res_paus")) Then
                    oResultado.PauS = dtrReader("res_paus")
                End If

                If Not IsDBNull(dtrReader("res_pausa_descontar")) Then
                    oResultado.PausaDescontar = dtrReader("res_pausa_descontar")
                End If

                If Not IsDBNull(dtrReader("res_paut")) Then
                    oResultado.PauT = dtrReader("res_paut")
                End If

                If Not IsDBNull(dtrReader("res_s1")) Then
                    oResultado.S1 = dtrReader("res_s1")
                End If

                If Not IsDBNull(dtrReader("res_s2")) Then
                    oResultado.S2 = dtrReader("res_s2")
                End If

                If Not IsDBNull(dtrReader("res_tipo_horario")) Then
                    oResultado.TipoHorario = dtrReader("res_tipo_horario")
                End If

                If Not IsDBNull(dtrReader("res_tole1")) Then
                    oResultado.tolE1 = dtrReader("res_tole1")
                End If

                If Not IsDBNull(dtrReader("res_tole2")) Then
                    oResultado.tolE2 = dtrReader("res_tole2")
                End If

                If Not IsDBNull(dtrReader("res_tols1")) Then
                    oResultado.tolS1 = dtrReader("res_tols1")
                End If

                If Not IsDBNull(dtrReader("res_tols2")) Then
                    oResultado.tolS2 = dtrReader("res_tols2")
                End If

                If Not IsDBNull(dtrReader("res_justificacion1")) Then
                    oResultado.justificacion1 = dtrReader("res_justificacion1")
                End If

                If Not IsDBNull(dtrReader("res_justificacion2")) Then
                    oResultado.justificacion2 = dtrReader("res_justificacion2")
                End If

                If Not IsDBNull(dtrReader("res_justificacion3")) Then
                    oResultado.justificacion3 = dtrReader("res_justificacion3")
                End If

                If Not IsDBNull(dtrReader("res_justificacion4")) Then
                    oResultado.justificacion4 = dtrReader("res_justificacion4")
                End If

                If Not IsDBNull(dtrReader("res_autorizacion_extras")) Then
                    oResultado.AutorizacionExtras = dtrReader("res_autorizacion_extras")
                Else
                    oResultado.AutorizacionExtras = "N"
                End If

                If Not IsDBNull(dtrReader("res_observacion")) Then
                    oResultado.Observacion = dtrReader("res_observacion")
                Else
                    oResultado.Observacion = ""
                End If

                If Not IsDBNull(dtrReader("res_idhorario")) Then
                    oResultado.idHorario = dtrReader("res_idhorario")
                End If

                If Not IsDBNull(dtrReader("res_sabado_ingles")) Then
                    oResultado.SabadoIngles = dtrReader("res_sabado_ingles")
                Else
                    oResultado.SabadoIngles = "N"
                End If

                If Not IsDBNull(dtrReader("res_primera_ultima")) Then
                    oResultado.PrimeraUltima = dtrReader("res_primera_ultima")
                Else
                    oResultado.PrimeraUltima = "N"
                End If

                If Not IsDBNull(dtrReader("res_feriado_cruce_dia")) Then
                    oResultado.FeriadoCruzaDia = dtrReader("res_feriado_cruce_dia")
                Else
                    oResultado.FeriadoCruzaDia = "N"
                End If

                If Not IsDBNull(dtrReader("res_feriado_manana")) Then
                    oResultado.FeriadoManana = dtrReader("res_feriado_manana")
                Else
                    oResultado.FeriadoManana = "N"
                End If


                'SETEO LAS FICHADAS COMO ENTRADAS/SALIDAS
                oResultado.Fichadas = New System.Collections.Generic.List(Of cFichada)
                ' The punches of this result are read into a new list and sorted by
                ' fOrdenarFichadas before their positions are mapped to entries and exits.
                cmdFichada.CommandText = "select * from fichadasresultado where idresultado = " & oResultado.ID
                cmdFichada.Connection = CNX
                dtrFichada = cmdFichada.ExecuteReader
                Do While dtrFichada.Read
                    oFichada = New cFichada
                    oFichada.Fecha = dtrFichada("fichada_res_fecha")
                    oFichada.Hora = dtrFichada("fichada_res_hora")
                    oResultado.Fichadas.Add(oFichada)
                Loop
                dtrFichada.Close()

                oResultado.Fichadas = fOrdenarFichadas(oResultado.Fichadas)

                'CARGO LA ENTRADA1
                If oResultado.Fichadas.Count > 0 Then
                    oResultado.Entrada1 = oResultado.Fichadas.Item(0).Hora
                End If
                'CARGO LA SALIDA1
                'CARGO LA ENTRADA2
                If oResultado.TipoHorario = "1" Or oResultado.TipoHorario = "4" Then
                    If oResultado.Fichadas.Count > 1 Then
                        oResultado.Salida1 = oResultado.Fichadas.Item(1).Hora
                    End If
                    If oResultado.Fichadas.Count > 2 Then
                        oResultado.Entrada2 = oResultado.Fichadas.Item(2).Hora
                    End If
                    If oResultado.Fichadas.Count > 3 Then
                        oResultado.Salida2 = oResultado.Fichadas.Item(3).Hora
                    End If
                ElseIf oResultado.TipoHorario = "2" Or oResultado.TipoHorario = "5" Then
                    If oResultado.Fichadas.Count > 1 And oResultado.Fichadas.Count Mod 2 = 0 Then
                        oResultado.Salida1 = oResultado.Fichadas.Item(oResultado.Fichadas.Count - 1).Hora
                    End If
                End If

                ' When idCategoria is NULL, oCategoria is a category with no controls, as in
                ' processing, not the values from an earlier row.
                If Not IsDBNull(dtrReader("idCategoria")) Then
                    oCategoria.IDCategoria = dtrReader("idCategoria")
                    oCategoria.ControlAnticipado = dtrReader("cat_anticipada")
                    oCategoria.ControlAusencia = dtrReader("cat_ausencia")
                    oCategoria.ControlFeriado = dtrReader("cat_feriado")
                    oCategoria.ControlFranco = dtrReader("cat_franco")
                    oCategoria.ControlPausa = dtrReader("cat_pausa")
                    oCategoria.ControlPSP = dtrReader("cat_psp")
                    oCategoria.ControlTarde = dtrReader("cat_tarde")
                    oCategoria.ControlPausaHorario = dtrReader("cat_pausa_horario")
                Else
                    oCategoria = New cCatergoria
                End If

                ' Rows whose res_idpersona is zero or negative skip the person fields, the
                ' calculations and all totals.
                oPersona.IDPersona = dtrReader("res_idpersona")

                'LLENO LOS CAMPOS DE LA PERSONA
                If oPersona.IDPersona > 0 Then
                    oPersona.Legajo = dtrReader("per_legajo")
                    oPersona.Nombre = dtrReader("per_nombre")
                    oPersona.Apellido = dtrReader("per_apellido")

                    ' Each calculation takes the previous one's output, so the order anomalies,
                    ' concepts, tolerance, fixed export concepts is kept; fSumarResultados later
                    ' adds the outcome of this whole chain.
                    oResultado = fCalcularAnormalidades(oResultado, oPersona, oCategoria, CNX)
                    oResultado = fCalcularConceptos(oResultado, CNX)
                    'primero aplico la tolerancia para cada anormalidad
                    oResultado = fAplicarUlTolAnormalidades(oResultado)

                    oResultado = fCalcularConceptosFijosExpo(oResultado)


                    ' First valid row: opens the first group with this person's name and zeroed
                    ' counters.
                    If oResultadoAcumulado.idPersona = -1 Then
                        oResultadoAcumulado.Inicializar()
                        sPersona = oPersona.Apellido & ", " & oPersona.Nombre
                        oResultadoAcumulado.idPersona = oResultado.idPersona

                        lAusentismo = 0
                        lNormales = 0
                        lTotal = 0
                        iPorcNormales = 0
                        iPorcAusentismo = 0

                        bAusenciaJustificada = False
                    End If

                    ' A different person means the previous group is complete, so its row is
                    ' written and the counters are reset before the current row is counted.
                    If oResultadoAcumulado.idPersona <> oResultado.idPersona Then

                        ' Percentages are shares of lTotal plus lAusentismo: with lTotal 480 and
                        ' lAusentismo 120 they are 48000/600 = 80 and 12000/600 = 20. The Double
                        ' quotient is rounded when assigned to Integer, and when both counters are
                        ' zero the percentages stay 0.
                        If (lTotal + lAusentismo) > 0 Then
                            iPorcNormales = ((lTotal * 100) / (lTotal + lAusentismo))
                            iPorcAusentismo = ((lAusentismo * 100) / (lTotal + lAusentismo))
                        End If

                        ' Values follow sHeader's order: the name with quotes doubled, lTotal,
                        ' lAusentismo, both percentages, then for each listed justification the
                        ' value of the accumulated type H concept with the same idJustificacion,
                        ' and finally lNormales for hsOTRAS. The value count matches the columns
                        ' only when each listed justification matches exactly one type H concept;
                        ' otherwise the INSERT raises and the catch ends the run.
                        sCommand = "insert into rptEstadisticaDetallada (persona, hsNormales, hsAusentismo, porNormales, porAusentismo" & sHeader & " ) values ('"
                        sCommand = sCommand & Replace(sPersona, "'", "''") & "','" & fHoraIntStrAvz(lTotal, False, True) & "','" & fHoraIntStrAvz(lAusentismo, False, True) & "','" & iPorcNormales & "','" & iPorcAusentismo
                        For i = 0 To (oFiltro.listaJustificaciones.Count - 1)
                            For j As Integer = 0 To (oResultadoAcumulado.lConceptosExpo.Count - 1)
                                If oResultadoAcumulado.lConceptosExpo.Item(j).Tipo = "H" And oFiltro.listaJustificaciones.Item(i).IDJustificacion = oResultadoAcumulado.lConceptosExpo.Item(j).idJustificacion Then
                                    sCommand = sCommand & "', '" & fHoraIntStrAvz(oResultadoAcumulado.lConceptosExpo.Item(j).valor, False, True)
                                End If
                            Next
                        Next

                        sCommand = sCommand & "','" & fHoraIntStrAvz(lNormales, False, True) & "')"

                        cmdRPT.CommandText = sCommand
                        cmdRPT.ExecuteNonQuery()

                        ' Reset for the new person; oPersona already holds this row's person, so
                        ' sPersona takes the new name.
                        oResultadoAcumulado.Inicializar()
                        oResultadoAcumulado.idPersona = oResultado.idPersona
                        sPersona = oPersona.Apellido & ", " & oPersona.Nombre

                        lAusentismo = 0
                        lNormales = 0
                        lTotal = 0
                        iPorcNormales = 0
                        iPorcAusentismo = 0

                        bAusenciaJustificada = False
                    End If

                    ' Every valid row adds its normal hours, absence or not.
                    lTotal = lTotal + oResultado.hNormales

                    ' Only rows with AnorE1 "A" are summed into the accumulator, so the
                    ' justification columns come from these rows alone.
                    If oResultado.AnorE1 = "A" Then
                        oResultadoAcumulado = fSumarResultados(oResultadoAcumulado, oResultado)

                        ' Absences justified with oFiltro.Justificacion count in neither
                        ' lAusentismo nor hsOTRAS. Others add hAnormalidad1 to lAusentismo, and
                        ' when justificacion1 matches no listed IDJustificacion they also add to
                        ' lNormales. For example, with listed justifications 3 and 7 and a filter
                        ' Justificacion other than these, an absence justified 3 adds only to
                        ' lAusentismo, while one justified 9 adds to both.
                        If oResultado.justificacion1 <> oFiltro.Justificacion Then
                            lAusentismo = lAusentismo + oResultado.hAnormalidad1
                            bAusenciaJustificada = True
                            For i = 0 To oFiltro.listaJustificaciones.Count - 1
                                If oResultado.justificacion1 = oFiltro.listaJustificaciones.Item(i).IDJustificacion Then
                                    bAusenciaJustificada = False
                                End If
                            Next
                            If bAusenciaJustificada = True Then lNormales = lNormales + oResultado.hAnormalidad1
                        End If
                    End If

                End If
            Loop
            ' The last person's group is still open after the loop, so it is written here with the
            ' same statement as inside the loop; this insert runs even when no valid row was read.
            dtrReader.Close()

            If (lTotal + lAusentismo) > 0 Then
                iPorcNormales = ((lTotal * 100) / (lTotal + lAusentismo))
                iPorcAusentismo = ((lAusentismo * 100) / (lTotal + lAusentismo))
            End If

            sCommand = "insert into rptEstadisticaDetallada (persona, hsNormales, hsAusentismo, porNormales, porAusentismo" & sHeader & " ) values ('"
            sCommand = sCommand & Replace(sPersona, "'", "''") & "','" & fHoraIntStrAvz(lTotal, False, True) & "','" & fHoraIntStrAvz(lAusentismo, False, True) & "','" & iPorcNormales & "','" & iPorcAusentismo
            For i = 0 To (oFiltro.listaJustificaciones.Count - 1)
                For j As Integer = 0 To (oResultadoAcumulado.lConceptosExpo.Count - 1)
                    If oResultadoAcumulado.lConceptosExpo.Item(j).Tipo = "H" And oFiltro.listaJustificaciones.Item(i).IDJustificacion = oResultadoAcumulado.lConceptosExpo.Item(j).idJustificacion Then
                        sCommand = sCommand & "', '" & fHoraIntStrAvz(oResultadoAcumulado.lConceptosExpo.Item(j).valor, False, True)
                    End If
                Next
            Next

            sCommand = sCommand & "','" & fHoraIntStrAvz(lNormales, False, True) & "')"

            cmdRPT.CommandText = sCommand
            cmdRPT.ExecuteNonQuery()


            ' A fixed row with persona 'zz' and empty strings in the other four fixed columns is
            ' appended last, with the justification and hsOTRAS columns left out of it.
            sCommand = "insert into rptEstadisticaDetallada (persona, hsNormales, hsAusentismo, porNormales, porAusentismo) values ('zz','','','','')"
            cmdRPT.CommandText = sCommand
            cmdRPT.ExecuteNonQuery()



        Catch ex As Exception
            ' Any failure in the reading loop, including a failed INSERT, stops the run and shows
            ' the last command texts; rows already inserted stay in the table.
            MessageBox.Show("Se ha producido el error: " & ex.Message & ". Cmd1: " & cmdFichada.CommandText & ". Cmd2 " & cmdGeneral.CommandText & ". cmdRPT: " & sCommand, "Rutina pRptEstadisticaDetallada.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Readers are closed before cnxRPT, and CNX is left in whatever state it reached for
            ' the caller to manage.
            If dtrFichada IsNot Nothing AndAlso Not dtrFichada.IsClosed Then dtrFichada.Close()
            If dtrReader IsNot Nothing AndAlso Not dtrReader.IsClosed Then dtrReader.Close()
            cnxRPT.Close()
            cnxRPT.Dispose()
        End Try



    End Sub


End Class
