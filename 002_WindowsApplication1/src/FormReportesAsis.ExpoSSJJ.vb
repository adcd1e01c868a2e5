' Exports attendance results for a screen report table, a text file, or both. Result rows are read
' through the caller's connection, ordered by person and then date. For each row the method loads
' its punches, recalculates anomalies and concepts, and then handles the export in one of two
' ways. In day mode it writes each row's concepts right away. In period mode it adds rows into a
' per-person total and writes that total when the person changes and once more after the last row.
' pExpoSSJJ drives the whole process, and pParametrosExpoSSJJ fills the twelve parameters shared
' by every insert into the expossjj table of reportes.mdb.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Data.OleDb

Partial Public Class FormReportesAsis
    Inherits System.Windows.Forms.Form

#Region "Exportacion a SSJJ"

    ''' <summary>
    ''' sComando must be a SELECT with no ORDER BY of its own, because one is appended later. It
    ''' must return the res_* result columns, idresultado, idCategoria with the cat_* flags,
    ''' per_legajo, per_nombre, per_apellido, the three agrup*_descripcion columns and
    ''' cat_descripcion. oFiltro selects the mode (TipoExpo), the targets (ExpoPantalla,
    ''' ExpoArchivo), the format and grouping. CNX is opened here if it is closed and is left open
    ''' afterwards.
    ''' </summary>
    Sub pExpoSSJJ(ByVal sComando As String, ByVal oFiltro As cFiltroReporte, ByVal CNX As OleDb.OleDbConnection)
        Dim cmd As New OleDbCommand
        Dim cmdFichadas As New OleDbCommand
        Dim cmdRTP As New OleDbCommand
        Dim cnxRTP As New OleDbConnection
        Dim rs As OleDbDataReader
        Dim rsFichadas As OleDbDataReader
        Dim sFechaLiteral As String
        Dim sPersona, sLegajo, sAgrup1, sAgrup2, sAgrup3, sCategoria As String
        Dim oResultado, oResultadoAux As New cResultado
        Dim fdaTemporal As cFichada
        Dim n As Integer
        Dim a As Integer
        Dim swExpoArchivo As System.IO.StreamWriter

        sFechaLiteral = ""
        sPersona = ""
        sAgrup1 = ""
        sAgrup2 = ""
        sAgrup3 = ""
        sCategoria = ""
        sLegajo = ""

        Try
            ' The file is opened before any table is touched, so a bad path ends the routine with
            ' nothing cleared or written. False overwrites an existing file instead of appending
            ' to it.
            If oFiltro.ExpoArchivo Then
                swExpoArchivo = New System.IO.StreamWriter(oFiltro.ArchivoExpo, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al abrir el archivo " & oFiltro.ArchivoExpo & ". Compruebe que la ruta exista.", "Error de archivo de exportacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        oResultado.lConceptosExpo = New List(Of cConceptoExpo)
        oResultadoAux.lConceptosExpo = New List(Of cConceptoExpo)

        ' Each result gets its list from a separate call, so oResultado and the accumulator
        ' oResultadoAux do not hold the same list reference.
        oResultado.lConceptosExpo = fCargarConceptosExpo(CNX, True)
        oResultadoAux.lConceptosExpo = fCargarConceptosExpo(CNX, True)

        ' -1 marks that no person has been accumulated yet. The period branch tests this value to
        ' detect the first row it handles.
        oResultadoAux.idPersona = -1

        cmd.Connection = CNX
        cmdFichadas.Connection = CNX

        ' The report table lives in reportes.mdb in the application folder and is opened through
        ' the Jet provider. Its connection is created here and closed in Finally, unlike CNX.
        cnxRTP.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\reportes.mdb;"
        cmdRTP.Connection = cnxRTP

        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            If cnxRTP.State = ConnectionState.Closed Then cnxRTP.Open()
            ' expossjj is emptied so each run shows only this export's rows. The grouping labels
            ' in cfggeneral are then set from the current configuration, with null labels stored
            ' as empty strings.
            cmdRTP.CommandText = "delete from expossjj"
            cmdRTP.ExecuteNonQuery()
            cmdRTP.CommandText = "update cfggeneral set agrupacion1 = ?, " & _
                " agrupacion2 = ?, " & _
                " agrupacion3 = ?"
            cmdRTP.Parameters.Clear()
            cmdRTP.Parameters.AddWithValue("@agrupacion1", If(oSistemaCFG.Agrupacion1, ""))
            cmdRTP.Parameters.AddWithValue("@agrupacion2", If(oSistemaCFG.Agrupacion2, ""))
            cmdRTP.Parameters.AddWithValue("@agrupacion3", If(oSistemaCFG.Agrupacion3, ""))
            cmdRTP.ExecuteNonQuery()

            ' Sorting by person and then date is what period mode relies on. All rows for a person
            ' must be consecutive, or the person-change test below would flush partial totals more
            ' than once.
            cmd.CommandText = sComando & " order by res_idpersona, res_fecha"

            rs = cmd.ExecuteReader
            oResultadoAux.idPersona = -1
            a = 0
            Do While rs.Read
                a = a + 1
                ' Lets the form repaint and respond while a long result set is processed.
                Application.DoEvents()

                ' Most fields below are assigned only when the column is not NULL. Resetting first
                ' keeps a NULL column from inheriting the previous row's value.
                oResultado.Inicializar()

                oResultado.ID = rs("idresultado")

                If Not IsDBNull(rs("res_anore1")) Then oResultado.AnorE1 = rs("res_anore1")
                If Not IsDBNull(rs("res_anore2")) Then oResultado.AnorE2 = rs("res_anore2")
                If Not IsDBNull(rs("res_anors1")) Then oResultado.AnorS1 = rs("res_anors1")
                If Not IsDBNull(rs("res_anors2")) Then oResultado.AnorS2 = rs("res_anors2")
                If Not IsDBNull(rs("res_calculo")) Then oResultado.Calculo = rs("res_calculo")
                If Not IsDBNull(rs("res_cantidad1")) Then oResultado.Cantidad1 = rs("res_cantidad1")
                If Not IsDBNull(rs("res_cantidad2")) Then oResultado.Cantidad2 = rs("res_cantidad2")
                If Not IsDBNull(rs("res_cantidad3")) Then oResultado.Cantidad3 = rs("res_cantidad3")
                If Not IsDBNull(rs("res_concepto1")) Then oResultado.Concepto1 = rs("res_concepto1")
                If Not IsDBNull(rs("res_concepto2")) Then oResultado.Concepto2 = rs("res_concepto2")
                If Not IsDBNull(rs("res_concepto3")) Then oResultado.Concepto3 = rs("res_concepto3")
                If Not IsDBNull(rs("res_e1")) Then oResultado.E1 = rs("res_e1")
                If Not IsDBNull(rs("res_e2")) Then oResultado.E2 = rs("res_e2")
                If Not IsDBNull(rs("res_entrada_tope")) Then oResultado.EntradaTope = rs("res_entrada_tope")
                If Not IsDBNull(rs("res_entradaminima")) Then oResultado.EntradaMinima = rs("res_entradaminima")
                If Not IsDBNull(rs("res_exe")) Then oResultado.ExE = rs("res_exe")
                If Not IsDBNull(rs("res_exs")) Then oResultado.ExS = rs("res_exs")
                If Not IsDBNull(rs("res_ext1")) Then oResultado.Ext1 = rs("res_ext1")
                If Not IsDBNull(rs("res_ext2")) Then oResultado.Ext2 = rs("res_ext2")
                If Not IsDBNull(rs("res_ext3")) Then oResultado.Ext3 = rs("res_ext3")
                If Not IsDBNull(rs("res_fecha")) Then oResultado.Fecha = rs("res_fecha")
                If Not IsDBNull(rs("res_idferiado")) Then oResultado.idFeriado = rs("res_idferiado")
                If Not IsDBNull(rs("res_feriadoextras")) Then oResultado.FeriadoExtras = rs("res_feriadoextras")
                If Not IsDBNull(rs("res_feriadonormales")) Then oResultado.FeriadoNormales = rs("res_feriadonormales")
                If Not IsDBNull(rs("res_idpersona")) Then oResultado.idPersona = rs("res_idpersona")
                If Not IsDBNull(rs("res_paue")) Then oResultado.PauE = rs("res_paue")
                If Not IsDBNull(rs("res_paus")) Then oResultado.PauS = rs("res_paus")
                If Not IsDBNull(rs("res_pausa_descontar")) Then oResultado.PausaDescontar = rs("res_pausa_descontar")
                If Not IsDBNull(rs("res_paut")) Then oResultado.PauT = rs("res_paut")
                If Not IsDBNull(rs("res_s1")) Then oResultado.S1 = rs("res_s1")
                If Not IsDBNull(rs("res_s2")) Then oResultado.S2 = rs("res_s2")
                If Not IsDBNull(rs("res_tipo_horario")) Then oResultado.TipoHorario = rs("res_tipo_horario")
                If Not IsDBNull(rs("res_tole1")) Then oResultado.tolE1 = rs("res_tole1")
                If Not IsDBNull(rs("res_tole2")) Then oResultado.tolE2 = rs("res_tole2")
                If Not IsDBNull(rs("res_tols1")) Then oResultado.tolS1 = rs("res_tols1")
                If Not IsDBNull(rs("res_tols2")) Then oResultado.tolS2 = rs("res_tols2")
                If Not IsDBNull(rs("res_justificacion1")) Then oResultado.justificacion1 = rs("res_justificacion1")
                If Not IsDBNull(rs("res_justificacion2")) Then oResultado.justificacion2 = rs("res_justificacion2")
                If Not IsDBNull(rs("res_justificacion3")) Then oResultado.justificacion3 = rs("res_justificacion3")
                If Not IsDBNull(rs("res_justificacion4")) Then oResultado.justificacion4 = rs("res_justificacion4")
                ' Flag columns that are NULL default to "N", and a NULL observation defaults to an
                ' empty string, so later calculations always see a defined value.
                If Not IsDBNull(rs("res_autorizacion_extras")) Then oResultado.AutorizacionExtras = rs("res_autorizacion_extras") Else oResultado.AutorizacionExtras = "N"
                If Not IsDBNull(rs("res_observacion")) Then oResultado.Observacion = rs("res_observacion") Else oResultado.Observacion = ""
                If Not IsDBNull(rs("res_idhorario")) Then oResultado.idHorario = rs("res_idhorario")
                If Not IsDBNull(rs("res_sabado_ingles")) Then oResultado.SabadoIngles = rs("res_sabado_ingles") Else oResultado.SabadoIngles = "N"
                If Not IsDBNull(rs("res_primera_ultima")) Then oResultado.PrimeraUltima = rs("res_primera_ultima") Else oResultado.PrimeraUltima = "N"
                If Not IsDBNull(rs("res_feriado_cruce_dia")) Then oResultado.FeriadoCruzaDia = rs("res_feriado_cruce_dia") Else oResultado.FeriadoCruzaDia = "N"
                If Not IsDBNull(rs("res_feriado_manana")) Then oResultado.FeriadoManana = rs("res_feriado_manana") Else oResultado.FeriadoManana = "N"
                If Not IsDBNull(rs("res_horasfijas")) Then oResultado.HorasFijas = rs("res_horasfijas")
                oResultado.Fichadas = New List(Of cFichada)
                ' Punches are read in a second reader on the same connection for each result row.
                ' They are then sorted so that their positions can be mapped to entry and exit
                ' times.
                cmdFichadas.CommandText = "select * from fichadasresultado where idresultado = " & oResultado.ID

                cmdFichadas.Connection = CNX
                rsFichadas = cmdFichadas.ExecuteReader
                Do While rsFichadas.Read
                    fdaTemporal = New cFichada
                    fdaTemporal.Fecha = rsFichadas("fichada_res_fecha")
                    fdaTemporal.Hora = rsFichadas("fichada_res_hora")
                    oResultado.Fichadas.Add(fdaTemporal)
                Loop
                rsFichadas.Close()
                oResultado.Fichadas = fOrdenarFichadas(oResultado.Fichadas)
                ' The earliest sorted punch is always Entrada1, whatever the schedule type.
                If oResultado.Fichadas.Count > 0 Then oResultado.Entrada1 = oResultado.Fichadas(0).Hora

                ' For types 1 and 4 the sorted punches map by position: second to Salida1, third
                ' to Entrada2, fourth to Salida2.
                If oResultado.TipoHorario = "1" Or oResultado.TipoHorario = "4" Then
                    If oResultado.Fichadas.Count > 1 Then oResultado.Salida1 = oResultado.Fichadas(1).Hora
                    If oResultado.Fichadas.Count > 2 Then oResultado.Entrada2 = oResultado.Fichadas(2).Hora
                    If oResultado.Fichadas.Count > 3 Then oResultado.Salida2 = oResultado.Fichadas(3).Hora

                ElseIf oResultado.TipoHorario = "2" Or oResultado.TipoHorario = "5" Then
                    ' For types 2 and 5 only the last punch is used, and only when there is an
                    ' even count above one. With 4 punches Salida1 is the fourth. With 3 punches
                    ' Salida1 keeps the value Inicializar gave it.
                    If oResultado.Fichadas.Count > 1 And oResultado.Fichadas.Count Mod 2 = 0 Then
                        oResultado.Salida1 = oResultado.Fichadas(oResultado.Fichadas.Count - 1).Hora
                    End If
                End If


                ' The category fields come from the row's category. A person without one gets
                ' a category with no controls, as in processing, not an earlier row's.
                If Not IsDBNull(rs("idCategoria")) Then
                    ' oCategoria and oPersona are shared objects that are overwritten on each row,
                    ' not created per row. The cat_* columns are read without NULL checks whenever
                    ' idCategoria is present.
                    oCategoria.IDCategoria = rs("idCategoria")
                    oCategoria.ControlAnticipado = rs("cat_anticipada")
                    oCategoria.ControlAusencia = rs("cat_ausencia")
                    oCategoria.ControlFeriado = rs("cat_feriado")
                    oCategoria.ControlFranco = rs("cat_franco")
                    oCategoria.ControlPausa = rs("cat_pausa")
                    oCategoria.ControlPSP = rs("cat_psp")
                    oCategoria.ControlTarde = rs("cat_tarde")
                    oCategoria.ControlPausaHorario = rs("cat_pausa_horario")
                Else
                    oCategoria = New cCatergoria
                End If

                ' Only rows with a positive person ID are calculated and exported. Other rows are
                ' read but do not affect totals or output.
                oPersona.IDPersona = rs("res_idpersona")
                If oPersona.IDPersona > 0 Then
                    oPersona.Legajo = rs("per_legajo")
                    oPersona.Nombre = rs("per_nombre")
                    oPersona.Apellido = rs("per_apellido")

                    ' Each call receives the result returned by the previous one. Reordering them
                    ' changes what anomalies, concepts, tolerances and fixed export concepts each
                    ' step sees.
                    oResultado = fCalcularAnormalidades(oResultado, oPersona, oCategoria, CNX)
                    oResultado = fCalcularConceptos(oResultado, CNX)
                    oResultado = fAplicarUlTolAnormalidades(oResultado)

                    oResultado = fCalcularConceptosFijosExpo(oResultado)

                    'exportar por periodo o por dia..
                    If oFiltro.TipoExpo = "Periodo" Then
                        'se hace un match con el anterior, de ser distinta la persona grabar

                        If oResultadoAux.idPersona = -1 Then
                            oResultadoAux.Inicializar()
                            ' res_fecha is an 8-character YYYYMMDD literal. The Mid calls split it
                            ' into year, month and day, and DateSerial builds the date the same way
                            ' under any locale.
                            sFechaLiteral = rs("res_fecha")
                            Dim dFechaResultado As Date = DateSerial(CInt(Mid(sFechaLiteral, 1, 4)), CInt(Mid(sFechaLiteral, 5, 2)), CInt(Mid(sFechaLiteral, 7, 2)))

                            sPersona = oPersona.Apellido & ", " & oPersona.Nombre
                            sLegajo = oPersona.Legajo

                            If Not IsDBNull(rs("agrup1_descripcion")) Then sAgrup1 = rs("agrup1_descripcion") Else sAgrup1 = ""
                            If Not IsDBNull(rs("agrup2_descripcion")) Then sAgrup2 = rs("agrup2_descripcion") Else sAgrup2 = ""
                            If Not IsDBNull(rs("agrup3_descripcion")) Then sAgrup3 = rs("agrup3_descripcion") Else sAgrup3 = ""
                            If Not IsDBNull(rs("cat_descripcion")) Then sCategoria = rs("cat_descripcion") Else sCategoria = ""

                            oResultadoAux.idPersona = oResultado.idPersona
                        End If

                        ' A new person ID means the previous person's totals are complete, so they
                        ' are written before this row is added. For example, rows for person 7, 7
                        ' and 9 write person 7's sums when the first row of 9 arrives.
                        If oResultadoAux.idPersona <> oResultado.idPersona Then

                            'Busco las fechas de justificacion y novedad
                            If oFiltro.FormatoExpo = "Sap Moto" Then
                                ' The Sap Moto format looks up justification and news dates for
                                ' the accumulated person through General.oCNX, not the CNX
                                ' parameter.
                                oResultadoAux = fBuscarFechasJustificacionNovedad(oResultadoAux, oFiltro, General.oCNX)
                            End If

                            For n = 0 To oResultadoAux.lConceptosExpo.Count - 1
                                ' Grouping folds every later concept with the same export code
                                ' into the first one and zeroes the later ones. Codes A=2, B=3,
                                ' A=5 become A=7, B=3, A=0. The zeroed entries are still inserted
                                ' for the screen but skipped for the file, which needs a value
                                ' above 0.
                                If oFiltro.AgruparExpo Then
                                    For a = n + 1 To oResultadoAux.lConceptosExpo.Count - 1
                                        If oResultadoAux.lConceptosExpo(n).CodigoExpo = oResultadoAux.lConceptosExpo(a).CodigoExpo Then
                                            oResultadoAux.lConceptosExpo(n).valor += oResultadoAux.lConceptosExpo(a).valor
                                            oResultadoAux.lConceptosExpo(a).valor = 0
                                        End If
                                    Next
                                End If

                                If oFiltro.ExpoPantalla Then
                                    cmdRTP.CommandText = "insert into expossjj (idpersona, legajo, apynom, agrupacion1, " & _
                                        "agrupacion2, agrupacion3, categoria, concepto_etiqueta,  concepto_codigo, concepto_expo, " & _
                                        "concepto_valor, concepto_tipo) values " & _
                                        "(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                                    pParametrosExpoSSJJ(cmdRTP, oResultadoAux.idPersona, sLegajo, sPersona, sAgrup1, sAgrup2, sAgrup3, sCategoria, oResultadoAux.lConceptosExpo(n))
                                    cmdRTP.ExecuteNonQuery()
                                End If
                                ' Only concepts with a positive value produce a file line. The
                                ' line layout is left to fLineaFormateada, which receives the
                                ' legajo, the concept, the filter, the date literal and a punch
                                ' list.
                                If oFiltro.ExpoArchivo And oResultadoAux.lConceptosExpo(n).valor > 0 Then
                                    swExpoArchivo.WriteLine(fLineaFormateada(sLegajo, oResultadoAux.lConceptosExpo(n), oFiltro, sFechaLiteral, oResultado.Fichadas))
                                End If

                            Next

                            ' The reset and the new header values must come before
                            ' fSumarResultados below. Otherwise the current row, which belongs to
                            ' the new person, would be added to the totals just written for the
                            ' previous one.
                            oResultadoAux.Inicializar()
                            oResultadoAux.idPersona = oResultado.idPersona
                            sFechaLiteral = rs("res_fecha")
                            Dim dFechaRes As Date = DateSerial(CInt(Mid(sFechaLiteral, 1, 4)), CInt(Mid(sFechaLiteral, 5, 2)), CInt(Mid(sFechaLiteral, 7, 2)))

                            sPersona = oPersona.Apellido & ", " & oPersona.Nombre
                            sLegajo = oPersona.Legajo

                            If Not IsDBNull(rs("agrup1_descripcion")) Then sAgrup1 = rs("agrup1_descripcion") Else sAgrup1 = ""
                            If Not IsDBNull(rs("agrup2_descripcion")) Then sAgrup2 = rs("agrup2_descripcion") Else sAgrup2 = ""
                            If Not IsDBNull(rs("agrup3_descripcion")) Then sAgrup3 = rs("agrup3_descripcion") Else sAgrup3 = ""
                            If Not IsDBNull(rs("cat_descripcion")) Then sCategoria = rs("cat_descripcion") Else sCategoria = ""

                        End If

                        ' Every exported row in period mode ends up here, both for the same person
                        ' and right after a flush. The accumulator therefore always includes the
                        ' current row.
                        oResultadoAux = fSumarResultados(oResultadoAux, oResultado)
                    Else
                        'es por dia:
                        sFechaLiteral = rs("res_fecha")
                        Dim dFechaDetalle As Date = DateSerial(CInt(Mid(sFechaLiteral, 1, 4)), CInt(Mid(sFechaLiteral, 5, 2)), CInt(Mid(sFechaLiteral, 7, 2)))

                        sPersona = oPersona.Apellido & ", " & oPersona.Nombre
                        sLegajo = oPersona.Legajo

                        If Not IsDBNull(rs("agrup1_descripcion")) Then sAgrup1 = rs("agrup1_descripcion") Else sAgrup1 = ""
                        If Not IsDBNull(rs("agrup2_descripcion")) Then sAgrup2 = rs("agrup2_descripcion") Else sAgrup2 = ""
                        If Not IsDBNull(rs("agrup3_descripcion")) Then sAgrup3 = rs("agrup3_descripcion") Else sAgrup3 = ""
                        If Not IsDBNull(rs("cat_descripcion")) Then sCategoria = rs("cat_descripcion") Else sCategoria = ""


                        ' This is the same grouping and writing as in period mode, applied to a
                        ' single day's concepts.
                        For n = 0 To oResultado.lConceptosExpo.Count - 1
                            If oFiltro.AgruparExpo Then
                                For a = n + 1 To oResultado.lConceptosExpo.Count - 1
                                    If oResultado.lConceptosExpo(n).CodigoExpo = oResultado.lConceptosExpo(a).CodigoExpo Then
                                        oResultado.lConceptosExpo(n).valor += oResultado.lConceptosExpo(a).valor
                                        oResultado.lConceptosExpo(a).valor = 0
                                    End If
                                Next
                            End If

                            If oFiltro.ExpoPantalla Then

                                cmdRTP.CommandText = "insert into expossjj (idpersona, legajo, apynom, agrupacion1, " & _
                                    "agrupacion2, agrupacion3, categoria, concepto_etiqueta,  concepto_codigo, concepto_expo, " & _
                                    "concepto_valor, concepto_tipo, fecha) values " & _
                                    "(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                                pParametrosExpoSSJJ(cmdRTP, oResultado.idPersona, sLegajo, sPersona, sAgrup1, sAgrup2, sAgrup3, sCategoria, oResultado.lConceptosExpo(n))
                                ' OleDb binds the ? placeholders by the order parameters are
                                ' added, not by their names. The date must therefore be added
                                ' after the twelve from pParametrosExpoSSJJ to match the
                                ' thirteenth placeholder.
                                cmdRTP.Parameters.AddWithValue("@fecha", If(sFechaLiteral, ""))

                                cmdRTP.ExecuteNonQuery()

                            End If
                            If oFiltro.ExpoArchivo And oResultado.lConceptosExpo(n).valor > 0 Then
                                swExpoArchivo.WriteLine(fLineaFormateada(sLegajo, oResultado.lConceptosExpo(n), oFiltro, sFechaLiteral, oResultado.Fichadas))
                            End If
                        Next
                    End If
                End If

            Loop
            ' The main reader is closed before the final flush.
            rs.Close()


            ' Period totals are otherwise written only when the person changes, so the last
            ' person's totals are written here after the loop. The header strings and
            ' sFechaLiteral still hold that person's values.
            If oFiltro.TipoExpo = "Periodo" Then

                If oFiltro.FormatoExpo = "Sap Moto" Then
                    oResultadoAux = fBuscarFechasJustificacionNovedad(oResultadoAux, oFiltro, General.oCNX)
                End If
                For n = 0 To oResultadoAux.lConceptosExpo.Count - 1
                    If oFiltro.AgruparExpo Then
                        For a = n + 1 To oResultadoAux.lConceptosExpo.Count - 1
                            If oResultadoAux.lConceptosExpo(n).CodigoExpo = oResultadoAux.lConceptosExpo(a).CodigoExpo Then
                                oResultadoAux.lConceptosExpo(n).valor += oResultadoAux.lConceptosExpo(a).valor
                                oResultadoAux.lConceptosExpo(a).valor = 0
                            End If
                        Next
                    End If

                    If oFiltro.ExpoPantalla Then
                        cmdRTP.CommandText = "insert into expossjj (idpersona, legajo, apynom, agrupacion1, " & _
                            "agrupacion2, agrupacion3, categoria, concepto_etiqueta,  concepto_codigo, concepto_expo, " & _
                            "concepto_valor, concepto_tipo) values " & _
                            "(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                        pParametrosExpoSSJJ(cmdRTP, oResultadoAux.idPersona, sLegajo, sPersona, sAgrup1, sAgrup2, sAgrup3, sCategoria, oResultadoAux.lConceptosExpo(n))
                        cmdRTP.ExecuteNonQuery()

                        'es para darle un par de vueltas ya que el JTable a veces no lo toma completamente
                        cmdRTP.CommandText = "insert into expossjj (idpersona, legajo, apynom, agrupacion1, " & _
                          "agrupacion2, agrupacion3, categoria, concepto_etiqueta,  concepto_codigo, concepto_expo, " & _
                          "concepto_valor, concepto_tipo) values " & _
                          "(-1, 'leg', 'apynom', 'agr1', 'agr2', 'agr3', 'cat', 'cpto', 'cod', 'expo', " & _
                          " 0,'t')"
                        ' The fixed-value insert has no placeholders, so the twelve parameters
                        ' left from the previous insert are removed before it runs. This insert
                        ' runs once for each concept written to the screen.
                        cmdRTP.Parameters.Clear()
                        cmdRTP.ExecuteNonQuery()

                    End If

                    If oFiltro.ExpoArchivo And oResultadoAux.lConceptosExpo(n).valor > 0 Then
                        swExpoArchivo.WriteLine(fLineaFormateada(sLegajo, oResultadoAux.lConceptosExpo(n), oFiltro, sFechaLiteral, oResultado.Fichadas))
                    End If

                Next
            End If

        Catch ex As Exception
            ' The message includes all three command texts so the failing statement can be
            ' identified. The file is closed here, and Exit Sub skips the success message, though
            ' Finally still runs.
            MessageBox.Show("Rutina pExpoSSJJ. Se ha producido el error: " & ex.Message & ". Cmd1: " & cmdFichadas.CommandText & ". Cmd2 " & cmd.CommandText & ". cmdRTP: " & cmdRTP.CommandText, "Error en la generacion de Exportacion a SSJJ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If oFiltro.ExpoArchivo Then swExpoArchivo.Close()
            Exit Sub
        Finally
            ' The readers and the report connection are closed on both the success and the error
            ' path. CNX, which came from the caller, is left as it is.
            If rsFichadas IsNot Nothing AndAlso Not rsFichadas.IsClosed Then rsFichadas.Close()
            If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
            cnxRTP.Close()
            cnxRTP.Dispose()
        End Try


        If oFiltro.ExpoArchivo Then
            ' The success message names the file using the form's destination text box, and then
            ' the writer is closed, which writes out the buffered lines.
            MessageBox.Show("Fin de exportacion. Se genero con exito el archivo " & txtSSJJArchivoDestino.Text, "Exportacion Exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            swExpoArchivo.Close()
        End If

    End Sub

    ''' <summary>
    ''' Fills the twelve parameters, in the column order of the expossjj inserts, because OleDb
    ''' binds them by position. Null strings become empty strings, and the person ID and value are
    ''' sent as Double. The list is cleared first so that a reused command never keeps parameters
    ''' from an earlier statement.
    ''' </summary>
    Private Sub pParametrosExpoSSJJ(ByVal cmdDestino As OleDbCommand, ByVal idPersona As Long, ByVal sLegajo As String, ByVal sPersona As String, ByVal sAgrup1 As String, ByVal sAgrup2 As String, ByVal sAgrup3 As String, ByVal sCategoria As String, ByVal oConcepto As cConceptoExpo)
        cmdDestino.Parameters.Clear()
        cmdDestino.Parameters.AddWithValue("@idpersona", CDbl(idPersona))
        cmdDestino.Parameters.AddWithValue("@legajo", If(sLegajo, ""))
        cmdDestino.Parameters.AddWithValue("@apynom", If(sPersona, ""))
        cmdDestino.Parameters.AddWithValue("@agrupacion1", If(sAgrup1, ""))
        cmdDestino.Parameters.AddWithValue("@agrupacion2", If(sAgrup2, ""))
        cmdDestino.Parameters.AddWithValue("@agrupacion3", If(sAgrup3, ""))
        cmdDestino.Parameters.AddWithValue("@categoria", If(sCategoria, ""))
        cmdDestino.Parameters.AddWithValue("@concepto_etiqueta", If(oConcepto.concepto_etiqueta, ""))
        cmdDestino.Parameters.AddWithValue("@concepto_codigo", If(oConcepto.concepto_codigo, ""))
        cmdDestino.Parameters.AddWithValue("@concepto_expo", If(oConcepto.CodigoExpo, ""))
        cmdDestino.Parameters.AddWithValue("@concepto_valor", CDbl(oConcepto.valor))
        cmdDestino.Parameters.AddWithValue("@concepto_tipo", If(oConcepto.Tipo, ""))
    End Sub

#End Region

End Class
