' Saves an edited result row and builds the lists of export entries that carry a result's totals.
' pActualizarResultado first reads the stored copy of the result. For each changed area it writes
' an audit row that compares stored and edited values. Then, in one transaction, it rewrites the
' result row and replaces its fichadas. fCargarConceptosExpo builds export entries from the
' conceptos and justificaciones tables, each keyed by a concept id or a justification id with the
' other set to -1. fSumarConceptosExpo and fCalcularConceptosFijosExpo then fill the valor of
' those entries in place on the list they are given.
Imports System.Data.OleDb
Partial Module modProsesamiento
#Region "Actualizar Resultados"

    ''' <summary>
    ''' Audit rows are written only when Cambio is set, but the update, the fichadas replacement and
    ''' the clearing of the flags run on every call.
    ''' </summary>
    Public Sub pActualizarResultado(ByVal oresultadommd As cResultado, ByVal oCNX As OleDbConnection, ByVal bGrabarAuditoria As Boolean)

        Dim oCMD As New OleDbCommand
        Dim trnResultado As OleDbTransaction = Nothing
        Dim i As Integer
        Dim oAuditoria As New cAuditoria
        Dim oResultAux As New cResultado
        Dim sFichadasAntes As String = ""
        Dim sHorasAntes As String = ""
        Dim sHorarioAntes As String = ""
        Dim sJustificacionesAntes As String = ""

        If oresultadommd.Cambio Then

            'Levanto los datos tal cual estaban
            oResultAux = fBuscarResultado(oresultadommd.ID, oCNX)

            ' One audit object serves every category: user, time and function are set once here,
            ' while Operacion, Antes and Despues are overwritten before each fGrabarAuditoria
            ' call, so each row carries only its own category's text.
            oAuditoria.Usuario = oUsuarioLogueado.id
            oAuditoria.Fecha = Now


            oAuditoria.Funcion = "MMD"

            'Fecha/Persona
            'Configuracion general
            If oresultadommd.CambioOtros Then

                oAuditoria.Operacion = "Par.Grales."
                ' This first pass only collects Antes fragments from the stored copy; each
                ' fragment starts with a separator so it can be appended directly after the 'Fec:
                ' ...; Per: ...' prefix built in the second pass.
                sHorasAntes = sHorasAntes & "; AutExt: " & oResultAux.AutorizacionExtras & "; T-Calc: " & oResultAux.Calculo & "; FerEx: " & oResultAux.FeriadoExtras & "; FerN: " & oResultAux.FeriadoNormales & "; PauDto: " & oResultAux.PausaDescontar & "; TolE1: " & oResultAux.tolE1 & "; TolS1: " & oResultAux.tolS1 & "; TolE2: " & oResultAux.tolE2 & "TolS2: " & oResultAux.tolS2 & "H.Fij: " & fHoraIntStr(oResultAux.HorasFijas) & ", Obs: " & oResultAux.Observacion
            End If

            If oresultadommd.CambioFichadas Then
                oAuditoria.Operacion = "Fichadas"
                'Los horarios/fichadas
                sFichadasAntes = sFichadasAntes & "; "
                ' Fichadas are joined by '-' in list order, the first without a separator, and an
                ' empty list leaves just '; '. Example: three fichadas give '; ' + h0 + '-' + h1 +
                ' '-' + h2, each hour formatted by fHoraIntStr.
                If oResultAux.Fichadas.Count > 0 Then
                    sFichadasAntes = sFichadasAntes & fHoraIntStr(oResultAux.Fichadas(0).Hora)
                    For i = 1 To oResultAux.Fichadas.Count - 1
                        sFichadasAntes = sFichadasAntes & "-" & fHoraIntStr(oResultAux.Fichadas(i).Hora)
                    Next
                End If
            End If


            If oresultadommd.CambioHorario Then
                oAuditoria.Operacion = "Horario"
                'Las Horas
                sHorarioAntes = sHorarioAntes & "; Ent1: " & fHoraIntStr(oResultAux.E1) & "; Sal1: " & fHoraIntStr(oResultAux.S1) & "; Ent2: " & fHoraIntStr(oResultAux.E2) & "; Sal2: " & fHoraIntStr(oResultAux.S2)
            End If

            If oresultadommd.CambioJustificaciones Then
                oAuditoria.Operacion = "Justificacion"
                sJustificacionesAntes = sJustificacionesAntes & "; "
                ' Each justification id is resolved by its own query, so a justification change
                ' costs four lookups for the before text and four more for the after text.
                sJustificacionesAntes = sJustificacionesAntes & "J1: " & fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & oResultAux.justificacion1, oCNX)
                sJustificacionesAntes = sJustificacionesAntes & "J2: " & fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & oResultAux.justificacion2, oCNX)
                sJustificacionesAntes = sJustificacionesAntes & "J3: " & fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & oResultAux.justificacion3, oCNX)
                sJustificacionesAntes = sJustificacionesAntes & "J4: " & fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & oResultAux.justificacion4, oCNX)
            End If

            ' Second pass: one audit row is written per flagged category, in the order general
            ' parameters, fichadas, horario, justificaciones, so a single call can write up to
            ' four rows.
            If oresultadommd.CambioOtros Then

                oAuditoria.Operacion = "Par.Grales"

                oAuditoria.Antes = "Fec: " & oResultAux.Fecha & "; Per: " & oResultAux.idPersona & sHorasAntes


                oAuditoria.Despues = "Fec: " & oresultadommd.Fecha & "; Per: " & oresultadommd.idPersona
                oAuditoria.Despues += "; AutExt: " & oresultadommd.AutorizacionExtras & "; T-Calc: " & oresultadommd.Calculo & "; FerEx: " & oresultadommd.FeriadoExtras & "; FerN: " & oresultadommd.FeriadoNormales & "; PauDto: " & oresultadommd.PausaDescontar & "; TolE1: " & oresultadommd.tolE1 & "; TolS1: " & oresultadommd.tolS1 & "; TolE2: " & oresultadommd.tolE2 & "TolS2: " & oresultadommd.tolS2 & "H.Fij: " & fHoraIntStr(oresultadommd.HorasFijas) & ", Obs: " & oresultadommd.Observacion
                fGrabarAuditoria(oAuditoria, oCNX, "MMD Generales")
            End If

            If oresultadommd.CambioFichadas Then
                oAuditoria.Operacion = "Fichadas"
                oAuditoria.Antes = "Fec: " & oResultAux.Fecha & "; Per: " & oResultAux.idPersona & sFichadasAntes

                oAuditoria.Despues = "Fec: " & oresultadommd.Fecha & "; Per: " & oresultadommd.idPersona & "; "
                ' Despues uses the same format as Antes, taken from the edited object instead of
                ' the stored copy.
                If oresultadommd.Fichadas.Count > 0 Then
                    oAuditoria.Despues = oAuditoria.Despues & fHoraIntStr(oresultadommd.Fichadas(0).Hora)
                    For i = 1 To oresultadommd.Fichadas.Count - 1
                        oAuditoria.Despues = oAuditoria.Despues & "-" & fHoraIntStr(oresultadommd.Fichadas(i).Hora)
                    Next
                End If

                fGrabarAuditoria(oAuditoria, oCNX, "MMD Fichadas")

            End If

            If oresultadommd.CambioHorario Then
                oAuditoria.Operacion = "Horario"

                oAuditoria.Antes = "Fec: " & oResultAux.Fecha & "; Per: " & oResultAux.idPersona & sHorarioAntes

                oAuditoria.Despues = "Fec: " & oresultadommd.Fecha & "; Per: " & oresultadommd.idPersona
                oAuditoria.Despues += ";  Ent1: " & fHoraIntStr(oresultadommd.E1) & "; Sal1: " & fHoraIntStr(oresultadommd.S1) & "; Ent2: " & fHoraIntStr(oresultadommd.E2) & "; Sal2: " & fHoraIntStr(oresultadommd.S2)

                fGrabarAuditoria(oAuditoria, oCNX, "MMD Horario")

            End If

            If oresultadommd.CambioJustificaciones Then
                oAuditoria.Operacion = "Justificacion"

                oAuditoria.Antes = "Fec: " & oResultAux.Fecha & "; Per: " & oResultAux.idPersona & sJustificacionesAntes

                oAuditoria.Despues = "Fec: " & oresultadommd.Fecha & "; Per: " & oresultadommd.idPersona & "; "
                oAuditoria.Despues += "J1: " & fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & oresultadommd.justificacion1, oCNX)
                oAuditoria.Despues += "J2: " & fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & oresultadommd.justificacion2, oCNX)
                oAuditoria.Despues += "J3: " & fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & oresultadommd.justificacion3, oCNX)
                oAuditoria.Despues += "J4: " & fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & oresultadommd.justificacion4, oCNX)

                fGrabarAuditoria(oAuditoria, oCNX, "MMD Justificacion")

            End If

        End If

        ' The update sits outside the Cambio check and rewrites every listed column from the
        ' in-memory object. Text and flag values are wrapped in quotes and numeric ones inserted
        ' bare, so their string form must be valid SQL for each column; only the observation goes
        ' through a parameter.
        oCMD.CommandText = ("update resultados " &
                                "set res_tole1 = " & oresultadommd.tolE1 &
                                ", res_tole2 = " & oresultadommd.tolE2 &
                                ", res_tols1 = " & oresultadommd.tolS1 &
                                ", res_tols2 = " & oresultadommd.tolS2 &
                                ", res_pausa_descontar = '" & oresultadommd.PausaDescontar & "'" &
                                ", res_pausa_paga_extras = '" & oresultadommd.PausaPagaExtras & "'" &
                                ", res_tipo_horario = '" & oresultadommd.TipoHorario & "'" &
                                ", res_e1 = " & oresultadommd.E1 &
                                ", res_e2 = " & oresultadommd.E2 &
                                ", res_s1 = " & oresultadommd.S1 &
                                ", res_s2 = " & oresultadommd.S2 &
                                ", res_exe = " & oresultadommd.ExE &
                                ", res_exs = " & oresultadommd.ExS &
                                ", res_paue = " & oresultadommd.PauE &
                                ", res_paus = " & oresultadommd.PauS &
                                ", res_paut = " & oresultadommd.PauT &
                                ", res_ext1 = " & oresultadommd.Ext1 &
                                ", res_ext2 = " & oresultadommd.Ext2 &
                                ", res_ext3 = " & oresultadommd.Ext3 &
                                ", res_calculo = '" & oresultadommd.Calculo & "'" &
                                ", res_anore1 = '" & oresultadommd.AnorE1 & "'" &
                                ", res_anore2 = '" & oresultadommd.AnorE2 & "'" &
                                ", res_anors1 = '" & oresultadommd.AnorS1 & "'" &
                                ", res_anors2 = '" & oresultadommd.AnorS2 & "'" &
                                ", res_cantidad1 = " & oresultadommd.Cantidad1 &
                                ", res_cantidad2 = " & oresultadommd.Cantidad2 &
                                ", res_cantidad3 = " & oresultadommd.Cantidad3 &
                                ", res_concepto1 = " & oresultadommd.Concepto1 &
                                ", res_concepto2 = " & oresultadommd.Concepto2 &
                                ", res_concepto3 = " & oresultadommd.Concepto3 &
                                ", res_entrada_tope = " & oresultadommd.EntradaTope &
                                ", res_entradaminima = " & oresultadommd.EntradaMinima &
                                ", res_idferiado = " & oresultadommd.idFeriado &
                                ", res_feriadonormales = '" & oresultadommd.FeriadoNormales & "'" &
                                ", res_feriadoextras = '" & oresultadommd.FeriadoExtras & "'" &
                                ", res_justificacion1 = '" & oresultadommd.justificacion1 & "'" &
                                ", res_justificacion2 = '" & oresultadommd.justificacion2 & "'" &
                                ", res_justificacion3 = '" & oresultadommd.justificacion3 & "'" &
                                ", res_justificacion4 = '" & oresultadommd.justificacion4 & "'" &
                                ", res_autorizacion_extras = '" & oresultadommd.AutorizacionExtras & "'" &
                                ", res_observacion = ?" &
                                ", res_idhorario = " & oresultadommd.idHorario &
                                ", res_Sabado_Ingles = '" & oresultadommd.SabadoIngles & "'" &
                                ", res_Primera_Ultima = '" & oresultadommd.PrimeraUltima & "'" &
                                ", res_feriado_cruce_dia = '" & oresultadommd.FeriadoCruzaDia & "'" &
                                ", res_feriado_manana = '" & oresultadommd.FeriadoManana & "'" &
                                ", res_horasfijas = " & oresultadommd.HorasFijas &
                            " where idresultado = " & oresultadommd.ID)
        ' OLE DB binds parameters by position to the '?' placeholder, so the name plays no part in
        ' matching. A Nothing observation is sent as an empty string, and quotes typed in the text
        ' cannot end a SQL literal.
        oCMD.Parameters.AddWithValue("@observacion", If(oresultadommd.Observacion, ""))

        oCMD.Connection = oCNX

        Try
            ' The connection is opened only if it is closed and is not closed here, so it stays
            ' open for the caller after the call.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            ' The update, the delete and the inserts share one transaction, so a failing
            ' statement leaves the stored result and its punches as they were.
            trnResultado = oCNX.BeginTransaction()
            oCMD.Transaction = trnResultado
            oCMD.ExecuteNonQuery()
            ' The same command object runs the delete and the inserts, which have no placeholder,
            ' so the observation parameter is removed first.
            oCMD.Parameters.Clear()

            ' Fichadas are replaced as a whole set rather than matched row by row: all stored rows
            ' for the result are deleted and the in-memory list is inserted again, so an empty
            ' list leaves the result with no fichadas.
            oCMD.CommandText = "delete from fichadasresultado where idresultado = " & oresultadommd.ID
            oCMD.ExecuteNonQuery()

            For i = 0 To oresultadommd.Fichadas.Count - 1
                ' Fecha and Hora are inserted as quoted strings, so their string conversion
                ' decides the stored form.
                oCMD.CommandText = "insert into fichadasresultado (idResultado, fichada_res_fecha,fichada_res_hora) " &
                                    "values (" & oresultadommd.ID & ",'" & oresultadommd.Fichadas(i).Fecha & "','" & oresultadommd.Fichadas(i).Hora & "')"
                oCMD.ExecuteNonQuery()
            Next
            trnResultado.Commit()

        Catch ex As Exception
            ' The error is shown with the failing SQL and is not rethrown. Statements already
            ' executed are rolled back, later ones are skipped, and the flags below are cleared
            ' anyway; audit rows written above stay.
            If trnResultado IsNot Nothing Then trnResultado.Rollback()
            MessageBox.Show(ex.Message & " " & oCMD.CommandText,
                            "Rutina Actualizar resultado",
                            MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
        End Try

        ' With the flags cleared, a second call on the same object writes no audit rows but still
        ' runs the full update and fichadas replacement.
        oresultadommd.Cambio = False
        oresultadommd.CambioFichadas = False
        oresultadommd.CambioHorario = False
        oresultadommd.CambioJustificaciones = False
        oresultadommd.CambioOtros = False

    End Sub

#End Region

#Region "Exportaciones"
    ''' <summary>
    ''' Every entry starts with valor 0, ready for the two functions below. Entries from conceptos
    ''' come first in idconcepto order, followed by those from justificaciones in idjustificacion
    ''' order. On an error a message is shown and the entries built so far are returned.
    ''' </summary>
    Public Function fCargarConceptosExpo(ByVal oCNX As OleDbConnection, ByVal bSoloExpo As Boolean) As List(Of cConceptoExpo)

        Dim lConceptosExpo As New List(Of cConceptoExpo)
        Dim oCMD As New OleDbCommand
        Dim oDR As OleDbDataReader = Nothing
        Dim oConceptoExpo As cConceptoExpo

        lConceptosExpo.Clear()

        Try

            oCMD.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()

            If bSoloExpo Then
                ' A NULL con_exportacion makes this comparison unknown in SQL, so such rows are
                ' dropped along with empty ones when bSoloExpo is set; the IsDBNull branch below
                ' only matters in the full listing.
                oCMD.CommandText = "select * from conceptos where not con_exportacion = '' order by idconcepto"
            Else
                oCMD.CommandText = "select * from conceptos order by idconcepto"
            End If
            oDR = oCMD.ExecuteReader
            While oDR.Read
                oConceptoExpo = New cConceptoExpo


                oConceptoExpo.idConcepto = oDR("idconcepto")
                ' Concept entries carry -1 as justification id and justification entries carry -1
                ' as concept id, so for any ID other than -1 fSumarConceptosExpo cannot match an
                ' entry of the wrong kind.
                oConceptoExpo.idJustificacion = -1

                If Not IsDBNull(oDR("con_exportacion")) Then
                    oConceptoExpo.CodigoExpo = oDR("con_exportacion")
                Else
                    oConceptoExpo.CodigoExpo = ""
                End If

                oConceptoExpo.valor = 0

                oConceptoExpo.concepto_etiqueta = oDR("con_etiqueta")
                oConceptoExpo.concepto_codigo = oDR("con_codigo")

                ' Ids 1 to 16, 24 and 25 are marked 'H' and ids 17 to 20, 22 and 23 'V'; any other
                ' id, such as 21, keeps whatever Tipo a new cConceptoExpo starts with.
                Select Case oDR("idconcepto")
                    Case 1, 3, 4, 5, 6, 24, 2 'normales,extras,extras1,extras2,extras3,feriados
                        oConceptoExpo.Tipo = "H"
                    Case 7, 8, 9, 10, 11, 12, 13
                        oConceptoExpo.Tipo = "H"
                    Case 14, 15, 16, 25
                        oConceptoExpo.Tipo = "H"
                    Case 17, 18, 19, 20, 23, 22
                        oConceptoExpo.Tipo = "V"
                End Select


                lConceptosExpo.Add(oConceptoExpo)

            End While
            ' The first reader must be closed before the same command and connection open a second
            ' reader.
            oDR.Close()

            If bSoloExpo Then
                ' Both NULL and empty codes are tested explicitly here, so a justification is kept
                ' when either its hours code or its times code is set.
                oCMD.CommandText = "SELECT * FROM justificaciones
                                    WHERE NOT (jus_exportacion_horas = '' or jus_exportacion_horas is null)
                                          OR NOT (jus_exportacion_veces = '' or jus_exportacion_veces is null)
                                    ORDER BY idjustificacion"
            Else
                oCMD.CommandText = "select * from justificaciones  order by idjustificacion"

            End If

            oDR = oCMD.ExecuteReader
            While oDR.Read

                ' DBNull.ToString returns an empty string, so a NULL code counts as length 0. A
                ' justification adds up to two entries, an 'H' entry and then a 'V' entry, in that
                ' order.
                If oDR("jus_exportacion_horas").ToString().Length > 0 Then
                    oConceptoExpo = New cConceptoExpo


                    oConceptoExpo.idConcepto = -1
                    oConceptoExpo.idJustificacion = oDR("idjustificacion")
                    oConceptoExpo.Tipo = "H"
                    oConceptoExpo.CodigoExpo = oDR("jus_exportacion_horas")
                    oConceptoExpo.valor = 0

                    oConceptoExpo.concepto_etiqueta = oDR("jus_descripcion")
                    oConceptoExpo.concepto_codigo = oDR("jus_codigo")

                    lConceptosExpo.Add(oConceptoExpo)

                ElseIf Not bSoloExpo Then
                    'Si No hay concepto, uso las horas de la justificacion
                    oConceptoExpo = New cConceptoExpo


                    oConceptoExpo.idConcepto = -1
                    oConceptoExpo.idJustificacion = oDR("idjustificacion")
                    oConceptoExpo.Tipo = "H"
                    ' Without an export code, the full listing still adds the entry, using 'hs'
                    ' plus jus_codigo as its code. Example: a justification with an empty hours
                    ' code and times code X yields only the X entry when bSoloExpo is set, but an
                    ' 'hs' entry followed by the X entry in the full listing.
                    oConceptoExpo.CodigoExpo = "hs" & oDR("jus_codigo")
                    oConceptoExpo.valor = 0

                    oConceptoExpo.concepto_etiqueta = oDR("jus_descripcion")
                    oConceptoExpo.concepto_codigo = oDR("jus_codigo")

                    lConceptosExpo.Add(oConceptoExpo)

                End If

                If oDR("jus_exportacion_veces").ToString().Length > 0 Then
                    oConceptoExpo = New cConceptoExpo


                    oConceptoExpo.idConcepto = -1
                    oConceptoExpo.idJustificacion = oDR("idjustificacion")
                    oConceptoExpo.Tipo = "V"
                    oConceptoExpo.CodigoExpo = oDR("jus_exportacion_veces")
                    oConceptoExpo.valor = 0

                    oConceptoExpo.concepto_etiqueta = oDR("jus_descripcion")
                    oConceptoExpo.concepto_codigo = oDR("jus_codigo")

                    lConceptosExpo.Add(oConceptoExpo)
                ElseIf Not bSoloExpo Then
                    oConceptoExpo = New cConceptoExpo


                    oConceptoExpo.idConcepto = -1
                    oConceptoExpo.idJustificacion = oDR("idjustificacion")
                    oConceptoExpo.Tipo = "V"
                    ' 'vs' plus jus_codigo is the times counterpart of the 'hs' code built above.
                    oConceptoExpo.CodigoExpo = "vs" & oDR("jus_codigo")
                    oConceptoExpo.valor = 0

                    oConceptoExpo.concepto_etiqueta = oDR("jus_descripcion")
                    oConceptoExpo.concepto_codigo = oDR("jus_codigo")

                    lConceptosExpo.Add(oConceptoExpo)

                End If

            End While
            oDR.Close()

        Catch ex As Exception
            MessageBox.Show("Error cargando lista de conceptos de exportacion. Detalle: " & ex.Message,
                            "Rutina fCargarConceptosExpo",
                            MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
        Finally
            ' Closes a reader left open by an exception; after a normal run both readers are
            ' already closed.
            If oDR IsNot Nothing AndAlso Not oDR.IsClosed Then oDR.Close()
        End Try

        Return lConceptosExpo
    End Function

    ''' <summary>
    ''' Adds iValor to the first matching entry and stops. With bJustificacion an entry must match
    ''' both idJustificacion and sTipo; with bConcepto only idConcepto is compared. If no entry
    ''' matches, the list comes back unchanged, and any exception is swallowed.
    ''' </summary>
    Public Function fSumarConceptosExpo(ByVal lConceptosExpo As List(Of cConceptoExpo), ByVal ID As Long, ByVal bJustificacion As Boolean, ByVal sTipo As String, ByVal bConcepto As Boolean, ByVal iValor As Long) As List(Of cConceptoExpo)
        Dim i As Integer
        Dim lConceptosExpoAux As New List(Of cConceptoExpo)
        ' This assignment makes the auxiliary variable refer to the caller's list, so values are
        ' added in place and the returned list is the same object that was passed in.
        lConceptosExpoAux = lConceptosExpo

        Try
            For i = 0 To lConceptosExpoAux.Count - 1
                ' When the justification id matches but Tipo differs, the ElseIf is not tried and
                ' the loop moves on. Example: entries [just 5 'H', just 5 'V'], ID 5, sTipo 'V',
                ' iValor 1: the first entry is skipped on Tipo and the second gets valor + 1.
                If (bJustificacion And lConceptosExpoAux(i).idJustificacion = ID) Then
                    If lConceptosExpoAux(i).Tipo = sTipo Then
                        lConceptosExpoAux(i).valor += iValor
                        Exit For
                    End If
                ElseIf (bConcepto And lConceptosExpoAux(i).idConcepto = ID) Then
                    lConceptosExpoAux(i).valor += iValor
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        Return lConceptosExpoAux
    End Function

    ''' <summary>
    ''' Sets each fixed-concept entry to the matching total of the result; justification entries
    ''' have idConcepto -1, match no case and keep their values.
    ''' </summary>
    Public Function fCalcularConceptosFijosExpo(ByVal fResultado As cResultado) As cResultado
        Dim iExpo As Integer
        Dim fResult As New cResultado
        fResult.lConceptosExpo = New List(Of cConceptoExpo)

        ' After this assignment fResult is the argument itself, so the list is updated in place
        ' and the object returned is the one passed in.
        fResult = fResultado

        For iExpo = 0 To fResult.lConceptosExpo.Count - 1
            Select Case fResult.lConceptosExpo(iExpo).idConcepto
                Case 1 'normales
                    ' Values are assigned, not added, so anything fSumarConceptosExpo added
                    ' earlier to a fixed-concept entry is replaced.
                    fResult.lConceptosExpo(iExpo).valor = fResult.hNormales
                Case 3 'extras
                    fResult.lConceptosExpo(iExpo).valor = fResult.hExtrasId3
                Case 4 'extras1
                    fResult.lConceptosExpo(iExpo).valor = fResult.hExtrasId4
                Case 5 'extras2
                    fResult.lConceptosExpo(iExpo).valor = fResult.hExtrasId5
                Case 6 'feriados
                    fResult.lConceptosExpo(iExpo).valor = fResult.hFeriado
                Case 24
                    fResult.lConceptosExpo(iExpo).valor = fResult.hNocturnas
                Case 2
                    fResult.lConceptosExpo(iExpo).valor = fResult.hNocturnasNormales
                Case 7
                    fResult.lConceptosExpo(iExpo).valor = fResult.hNocturnasExtrasId3
                Case 8
                    fResult.lConceptosExpo(iExpo).valor = fResult.hNocturnasExtrasId4
                Case 9
                    fResult.lConceptosExpo(iExpo).valor = fResult.hNocturnasExtrasId5
                Case 10
                    fResult.lConceptosExpo(iExpo).valor = fResult.hPausa
                Case 11
                    fResult.lConceptosExpo(iExpo).valor = fResult.hPausaExceso
                Case 12
                    fResult.lConceptosExpo(iExpo).valor = fResult.hTarde
                Case 13
                    fResult.lConceptosExpo(iExpo).valor = fResult.hAnticipado
                Case 14
                    fResult.lConceptosExpo(iExpo).valor = fResult.hAusente
                Case 15
                    fResult.lConceptosExpo(iExpo).valor = fResult.hPosibles
                Case 16
                    fResult.lConceptosExpo(iExpo).valor = fResult.hReales
                Case 17
                    ' Ids 17 to 20, 22 and 23 take the d, v and c prefixed fields and are the
                    ' entries typed 'V' in fCargarConceptosExpo; the other ids here take h
                    ' prefixed fields and are typed 'H' there.
                    fResult.lConceptosExpo(iExpo).valor = fResult.dAusente
                Case 18
                    fResult.lConceptosExpo(iExpo).valor = fResult.vTarde
                Case 19
                    fResult.lConceptosExpo(iExpo).valor = fResult.vAnticipado
                Case 20
                    fResult.lConceptosExpo(iExpo).valor = fResult.dTrabajados
                Case 25 'Feriados nocturnos
                    fResult.lConceptosExpo(iExpo).valor = fResult.hFeriadoNocturnas
                Case 23 'Premio
                    fResult.lConceptosExpo(iExpo).valor = fResult.cPremio
                Case 22 'Dias Feriados
                    fResult.lConceptosExpo(iExpo).valor = fResult.dFeriados
            End Select
        Next

        fCalcularConceptosFijosExpo = fResult
    End Function

#End Region

End Module
