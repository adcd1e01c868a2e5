' Builds the anomalies report by emptying the rptanorminf table in a local reportes.mdb and
' refilling it from the result rows returned by the caller's query. For each result row it
' rebuilds a cResultado with its punches, recalculates anomalies and then concepts, and writes one
' report row for each non-empty anomaly code among first entry, first exit, second entry and
' second exit. The caller's connection carries the source reads and justification lookups, while a
' separate Jet connection receives the delete and the inserts. A trailing row with person id -1 is
' appended when at least one row was written.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class FormReportesAsis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sComando must be a select with no order by clause, because one is appended according to
    ''' pFiltro.Orden, and its columns must include the res_, per_, cat_ and agrup fields read
    ''' below. Errors are shown in a message box and not rethrown, so the caller receives no signal
    ''' that the run failed.
    ''' </summary>
    Public Sub pRptAnormInfF22(ByVal sComando As String, ByVal pFiltro As cFiltroReporte, ByVal CNX As OleDb.OleDbConnection)
        Dim cmd As New OleDb.OleDbCommand
        Dim cmd1 As New OleDb.OleDbCommand
        Dim cmdRpt As New OleDb.OleDbCommand
        Dim cnxRpt As New OleDb.OleDbConnection
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim dr1 As OleDb.OleDbDataReader = Nothing
        Dim aDate As String
        Dim apeynom As String
        Dim agrupacion1 As String
        Dim agrupacion2 As String
        Dim agrupacion3 As String
        Dim categoria As String
        Dim fichada As String
        Dim fechadt As Date
        Dim horario As String
        Dim justificaciones As String
        Dim anormalidades As String

        ' One cResultado is reused for every row: Inicializar resets it at the top of each
        ' iteration, and the concepts list is created only once, here.
        Dim resultado As New cResultado
        resultado.lConceptosExpo = New List(Of cConceptoExpo)

        Dim i As Integer
        Dim oFichada As cFichada


        Dim existe As Boolean = False

        aDate = ""

        ' The report database is opened from the executable's folder, so reportes.mdb must sit
        ' next to the application.
        cnxRpt.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\reportes.mdb;"

        cmdRpt.Connection = cnxRpt
        cmd.Connection = CNX

        Try
            ' CNX is opened here if it is closed, but this method never closes it; only the report
            ' connection is disposed in Finally.
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            If cnxRpt.State = ConnectionState.Closed Then cnxRpt.Open()

            'ARMO CADENAS DE BUSQUEDA EN LA BD.
            cmdRpt.CommandText = "delete from rptanorminf"
            ' Every run empties rptanorminf first, so the table holds only this run's rows when
            ' the report reads it.
            cmdRpt.ExecuteNonQuery()

            ' Any Orden value other than these three leaves cmd.CommandText empty, and
            ' ExecuteReader then fails into the Catch below.
            If pFiltro.Orden = "Fecha" Then
                cmd.CommandText = sComando & " order by res_fecha, per_legajo"
            ElseIf pFiltro.Orden = "Legajo" Then
                cmd.CommandText = sComando & " order by per_legajo, res_fecha"
            ElseIf pFiltro.Orden = "Apellido, nombre" Then
                cmd.CommandText = sComando & " order by per_apellido, per_nombre, res_fecha"
            End If

            dr = cmd.ExecuteReader
            Do While dr.Read
                ' DoEvents lets the form repaint while this loop runs on the UI thread.
                System.Windows.Forms.Application.DoEvents()
                resultado.Inicializar()
                resultado.ID = dr("idresultado")
                ' Null columns are skipped, so those properties keep the values Inicializar gave
                ' them.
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
                If Not IsDBNull(dr("res_exe")) Then resultado.ExE = dr("res_exe")
                If Not IsDBNull(dr("res_exs")) Then resultado.ExS = dr("res_exs")
                If Not IsDBNull(dr("res_ext1")) Then resultado.Ext1 = dr("res_ext1")
                If Not IsDBNull(dr("res_ext2")) Then resultado.Ext2 = dr("res_ext2")
                If Not IsDBNull(dr("res_ext3")) Then resultado.Ext3 = dr("res_ext3")

                If Not IsDBNull(dr("res_fecha")) Then resultado.Fecha = dr("res_fecha")
                If Not IsDBNull(dr("res_idferiado")) Then resultado.idFeriado = dr("res_idferiado")
                If Not IsDBNull(dr("res_feriadoextras")) Then resultado.FeriadoExtras = dr("res_feriadoextras")
                If Not IsDBNull(dr("res_feriadonormales")) Then resultado.FeriadoNormales = dr("res_feriadonormales")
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
                If Not IsDBNull(dr("res_observacion")) Then resultado.Observacion = dr("res_observacion")

                ' Missing SabadoIngles and PrimeraUltima flags are set to N explicitly instead of
                ' keeping the reset value.
                If Not IsDBNull(dr("res_sabado_ingles")) Then
                    resultado.SabadoIngles = dr("res_sabado_ingles")
                Else
                    resultado.SabadoIngles = "N"
                End If
                If Not IsDBNull(dr("res_primera_ultima")) Then
                    resultado.PrimeraUltima = dr("res_primera_ultima")
                Else
                    resultado.PrimeraUltima = "N"
                End If

                ' The four justification ids are read with no null check, so the query must return
                ' values for them. Each one pairs with an anomaly slot below: 1 with E1, 2 with
                ' S1, 3 with E2 and 4 with S2.
                resultado.justificacion1 = dr("res_justificacion1")
                resultado.justificacion2 = dr("res_justificacion2")
                resultado.justificacion3 = dr("res_justificacion3")
                resultado.justificacion4 = dr("res_justificacion4")

                ' When idcategoria is null, the anomaly calculation gets a category with no
                ' controls, as in processing, not the previous row's.
                If Not IsDBNull(dr("idcategoria")) Then
                    oCategoria.IDCategoria = dr("idCategoria")
                    oCategoria.ControlAnticipado = dr("cat_anticipada")
                    oCategoria.ControlAusencia = dr("cat_ausencia")
                    oCategoria.ControlFeriado = dr("cat_feriado")
                    oCategoria.ControlFranco = dr("cat_franco")
                    oCategoria.ControlPausa = dr("cat_pausa")
                    oCategoria.ControlPSP = dr("cat_psp")
                    oCategoria.ControlTarde = dr("cat_tarde")
                    oCategoria.ControlPausaHorario = dr("cat_pausa_horario")
                Else
                    oCategoria = New cCatergoria
                End If

                ' When per_legajo is null, oPersona and apeynom are not refreshed, so any rows
                ' written for this result carry the values they already held.
                If Not IsDBNull(dr("per_legajo")) Then
                    oPersona.IDPersona = dr("res_idpersona")
                    oPersona.Legajo = dr("per_legajo")
                    oPersona.Nombre = dr("per_nombre")
                    oPersona.Apellido = dr("per_apellido")

                    apeynom = oPersona.Apellido & ", " & oPersona.Nombre
                    ' Names are cut to 30 characters; a 35-character "Apellido, Nombre" keeps only
                    ' its first 30.
                    If apeynom.Length > 30 Then
                        apeynom = Mid(apeynom, 1, 30)
                    End If
                End If

                ' Grouping and category texts are cleared on each row, so a null column yields an
                ' empty field and not the previous row's text.
                agrupacion1 = ""
                agrupacion2 = ""
                agrupacion3 = ""
                categoria = ""
                If Not IsDBNull(dr("agrup1_descripcion")) Then agrupacion1 = dr("agrup1_descripcion")
                If Not IsDBNull(dr("agrup2_descripcion")) Then agrupacion2 = dr("agrup2_descripcion")
                If Not IsDBNull(dr("agrup3_descripcion")) Then agrupacion3 = dr("agrup3_descripcion")
                If Not IsDBNull(dr("cat_descripcion")) Then categoria = dr("cat_descripcion")

                ' The punches are loaded per result from fichadasresultado on the caller's
                ' connection, with cmd1 reused for every row while dr is still open.
                resultado.Fichadas = New List(Of cFichada)
                cmd1.CommandText = "select * from fichadasresultado where idresultado = " & resultado.ID
                cmd1.Connection = CNX
                dr1 = cmd1.ExecuteReader
                Do While dr1.Read
                    oFichada = New cFichada
                    oFichada.Fecha = dr1("fichada_res_fecha")
                    oFichada.Hora = dr1("fichada_res_hora")
                    ' Hora is shifted by 1440 per day of difference so punches dated the day
                    ' before or after sit on one scale with the result date; a value of 30 on the
                    ' following day becomes 1470, and 1430 on the previous day becomes -10.
                    If oFichada.Fecha < resultado.Fecha Then
                        oFichada.Hora = oFichada.Hora - 1440
                    End If
                    If oFichada.Fecha > resultado.Fecha Then
                        oFichada.Hora = oFichada.Hora + 1440
                    End If
                    resultado.Fichadas.Add(oFichada)
                Loop
                dr1.Close()

                ' Sorting follows the day shift, so previous-day punches come first and Entrada1
                ' is the earliest punch whenever there is one.
                resultado.Fichadas = fOrdenarFichadas(resultado.Fichadas)
                If resultado.Fichadas.Count > 0 Then
                    resultado.Entrada1 = resultado.Fichadas(0).Hora
                End If

                ' For schedule types 1 and 4, punches are assigned by position: the second becomes
                ' Salida1, the third Entrada2, and the fourth Salida2. Missing punches leave those
                ' fields as the reset left them.
                If resultado.TipoHorario = "1" Or resultado.TipoHorario = "4" Then
                    If resultado.Fichadas.Count > 1 Then resultado.Salida1 = resultado.Fichadas(1).Hora
                    If resultado.Fichadas.Count > 2 Then resultado.Entrada2 = resultado.Fichadas(2).Hora
                    If resultado.Fichadas.Count > 3 Then resultado.Salida2 = resultado.Fichadas(3).Hora

                ElseIf resultado.TipoHorario = "2" Or resultado.TipoHorario = "5" Then
                    ' For types 2 and 5 only an even count of two or more sets Salida1, taking the
                    ' last punch: with four punches it is the fourth, and with three it stays at
                    ' its reset value.
                    If (resultado.Fichadas.Count > 1 And resultado.Fichadas.Count Mod 2 = 0) Then
                        resultado.Salida1 = resultado.Fichadas(resultado.Fichadas.Count - 1).Hora
                    End If
                End If

                ' Anomalies are calculated before concepts, and each call replaces resultado with
                ' its returned object; the AnorE1 to AnorS2 codes and the hTarde, hAnticipado and
                ' hPausa values read below come from this step.
                resultado = fCalcularAnormalidades(resultado, oPersona, oCategoria, CNX)
                resultado = fCalcularConceptos(resultado, CNX)

                ' res_fecha is read as yyyymmdd text and split into year, month and day to build
                ' the date.
                aDate = dr("res_fecha")
                fechadt = New Date(CInt(Mid(aDate, 1, 4)), CInt(Mid(aDate, 5, 2)), CInt(Mid(aDate, 7, 2)))

                ' Each non-empty anomaly slot writes its own report row, so one result can yield
                ' up to four rows that share date, person and groupings.
                If resultado.AnorE1.Length > 0 Then
                    horario = ""
                    fichada = ""
                    justificaciones = ""
                    anormalidades = ""

                    'agrego el primer ingreso
                    anormalidades = fMsgAnormalidad(resultado.AnorE1)
                    If resultado.AnorE1 = "T" Then
                        fichada = fHoraIntStr(resultado.Entrada1) & " (" & fHoraIntStr(resultado.hTarde) & ")"
                    End If
                    If resultado.AnorE1 = "I" Then
                        fichada &= fHoraIntStr(resultado.Fichadas(0).Hora)
                        For i = 1 To resultado.Fichadas.Count - 1
                            fichada = fichada & "-" & fHoraIntStr(resultado.Fichadas(i).Hora)
                        Next
                    End If
                    ' Only the E1 and S1 rows cut the punch text to 100 characters; the E2 and S2
                    ' rows apply no cut.
                    If fichada.Length > 100 Then fichada = Mid(fichada, 1, 100)

                    ' A description is looked up only for a positive id and gets a trailing "; "
                    ' before the observation: with description X and observation Y the field
                    ' becomes "X; Y", and with no justification it holds only the observation.
                    If resultado.justificacion1 > 0 Then
                        justificaciones = fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & dr("res_justificacion1"), CNX) & "; "
                    End If
                    justificaciones &= resultado.Observacion

                    ' For types 1, 2, 4 and 5 the scheduled E1 is shown unless it is -9999; for
                    ' any other type EntradaTope is shown only when the code is T.
                    If resultado.TipoHorario = "1" Or resultado.TipoHorario = "4" Or resultado.TipoHorario = "2" Or resultado.TipoHorario = "5" Then
                        If resultado.E1 <> -9999 Then
                            horario = fHoraIntStr(resultado.E1)
                        End If
                    ElseIf resultado.EntradaTope <> -9999 And resultado.AnorE1 = "T" Then
                        horario = fHoraIntStr(resultado.EntradaTope)
                    End If

                    ' fechadt is concatenated as text, so the stored date follows Visual Basic's
                    ' date-to-string conversion for the current culture.
                    cmdRpt.CommandText = "insert into rptanorminf (fecha, idpersona,apynom,agrupacion1,agrupacion2,agrupacion3,categoria,fichadas,fechadate,horario, justificaciones, anormalidades, legajo) values ('" & Replace(aDate, "'", "''") & "'," & oPersona.IDPersona & ",'" & Replace(apeynom, "'", "''") & "','" & Replace(agrupacion1, "'", "''") & "','" & Replace(agrupacion2, "'", "''") & "','" & Replace(agrupacion3, "'", "''") & "','" & Replace(categoria, "'", "''") & "','" & fichada & "','" & fechadt & "','" & horario & "','" & Replace(justificaciones, "'", "''") & "','" & Replace(anormalidades, "'", "''") & "','" & Replace(oPersona.Legajo, "'", "''") & "')"
                    cmdRpt.ExecuteNonQuery()
                    ' existe records that at least one row was written, which enables the trailing
                    ' marker row after the loop.
                    existe = True
                End If

                If resultado.AnorS1.Length > 0 Then
                    horario = ""
                    fichada = ""
                    justificaciones = ""
                    anormalidades = ""

                    anormalidades = fMsgAnormalidad(resultado.AnorS1)
                    If resultado.AnorS1 = "I" Then
                        fichada &= fHoraIntStr(resultado.Fichadas(0).Hora)
                        For i = 1 To resultado.Fichadas.Count - 1
                            fichada = fichada & "-" & fHoraIntStr(resultado.Fichadas(i).Hora)
                        Next
                    End If
                    If fichada.Length > 100 Then fichada = Mid(fichada, 1, 100)

                    If resultado.justificacion2 > 0 Then
                        justificaciones = fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & dr("res_justificacion2"), CNX) & "; "
                    End If
                    justificaciones &= resultado.Observacion

                    If resultado.TipoHorario = "1" Or resultado.TipoHorario = "4" Or resultado.TipoHorario = "2" Or resultado.TipoHorario = "5" Then
                        If resultado.S1 <> -9999 And resultado.AnorS1 <> "I" Then
                            horario = fHoraIntStr(resultado.S1)
                        End If
                        If resultado.AnorS1 = "S" Then
                            fichada = fHoraIntStr(resultado.Salida1) & " (" & fHoraIntStr(resultado.hAnticipado) & ")"
                        End If
                    ElseIf resultado.TipoHorario = "3" Or resultado.TipoHorario = "6" Then
                        horario = "Flex " & fHoraIntStr(resultado.Cantidad1) & " hs."
                        If resultado.AnorS1 = "S" Then
                            fichada = fHoraIntStr(resultado.Fichadas(0).Hora)
                            For i = 1 To resultado.Fichadas.Count - 1
                                fichada = fichada & "-" & fHoraIntStr(resultado.Fichadas(i).Hora)
                            Next
                        End If
                    End If

                    cmdRpt.CommandText = "insert into rptanorminf (fecha, idpersona,apynom,agrupacion1,agrupacion2,agrupacion3,categoria,fichadas,fechadate,horario, justificaciones, anormalidades, legajo) values ('" & Replace(aDate, "'", "''") & "'," & oPersona.IDPersona & ",'" & Replace(apeynom, "'", "''") & "','" & Replace(agrupacion1, "'", "''") & "','" & Replace(agrupacion2, "'", "''") & "','" & Replace(agrupacion3, "'", "''") & "','" & Replace(categoria, "'", "''") & "','" & fichada & "','" & fechadt & "','" & horario & "','" & Replace(justificaciones, "'", "''") & "','" & Replace(anormalidades, "'", "''") & "','" & Replace(oPersona.Legajo, "'", "''") & "')"
                    cmdRpt.ExecuteNonQuery()
                    existe = True
                End If

                If resultado.AnorE2.Length > 0 Then
                    horario = ""
                    fichada = ""
                    justificaciones = ""
                    anormalidades = ""

                    anormalidades = fMsgAnormalidad(resultado.AnorE2)
                    If resultado.AnorE2 = "T" Then
                        fichada = fHoraIntStr(resultado.Entrada2) & " (" & fHoraIntStr(resultado.hTarde) & ")"
                    End If
                    If resultado.AnorE2 = "H" Then
                        ' Code H shows the second and the second-to-last punches: with four
                        ' punches these are the second and third, and with two it is the second
                        ' and then the first. It needs at least two punches.
                        fichada = fHoraIntStr(resultado.Fichadas(1).Hora) & "-" & fHoraIntStr(resultado.Fichadas(resultado.Fichadas.Count - 2).Hora)
                    End If
                    If resultado.justificacion3 > 0 Then
                        justificaciones = fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & dr("res_justificacion3"), CNX) & "; "
                    End If
                    justificaciones &= resultado.Observacion

                    ' Only types 1 and 4 fill horario for the second entry: E2 for code T, or the
                    ' PauE-PauS range for code H.
                    If resultado.TipoHorario = "1" Or resultado.TipoHorario = "4" Then
                        If resultado.E2 <> -9999 And resultado.AnorE2 = "T" Then
                            horario = fHoraIntStr(resultado.E2)
                        End If
                        If resultado.AnorE2 = "H" Then
                            horario = fHoraIntStr(resultado.PauE) & "-" & fHoraIntStr(resultado.PauS)
                        End If
                    End If

                    cmdRpt.CommandText = "insert into rptanorminf (fecha, idpersona,apynom,agrupacion1,agrupacion2,agrupacion3,categoria,fichadas,fechadate,horario, justificaciones, anormalidades, legajo) values ('" & Replace(aDate, "'", "''") & "'," & oPersona.IDPersona & ",'" & Replace(apeynom, "'", "''") & "','" & Replace(agrupacion1, "'", "''") & "','" & Replace(agrupacion2, "'", "''") & "','" & Replace(agrupacion3, "'", "''") & "','" & Replace(categoria, "'", "''") & "','" & fichada & "','" & fechadt & "','" & horario & "','" & Replace(justificaciones, "'", "''") & "','" & Replace(anormalidades, "'", "''") & "','" & Replace(oPersona.Legajo, "'", "''") & "')"
                    cmdRpt.ExecuteNonQuery()
                    existe = True
                End If

                If resultado.AnorS2.Length > 0 Then
                    horario = ""
                    fichada = ""
                    justificaciones = ""
                    anormalidades = ""

                    anormalidades = fMsgAnormalidad(resultado.AnorS2)
                    If resultado.AnorS2 = "S" Then
                        fichada = fHoraIntStr(resultado.Salida2) & " (" & fHoraIntStr(resultado.hAnticipado) & ")"
                    End If
                    If resultado.AnorS2 = "E" Then
                        ' Code E shows hPausa in the punch column in place of an exit time.
                        fichada = fHoraIntStr(resultado.hPausa)
                    End If
                    If resultado.justificacion4 > 0 Then
                        justificaciones = fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & dr("res_justificacion4"), CNX) & "; "
                    End If
                    justificaciones &= resultado.Observacion

                    If resultado.TipoHorario = "1" Or resultado.TipoHorario = "4" Then
                        If resultado.S2 <> -9999 Then
                            horario = fHoraIntStr(resultado.S2)
                        End If
                    ElseIf resultado.TipoHorario = "2" Or resultado.TipoHorario = "5" Then
                        ' Types 2 and 5 show PauT as the schedule for the second-exit row.
                        horario = fHoraIntStr(resultado.PauT)
                    End If

                    cmdRpt.CommandText = "insert into rptanorminf (fecha, idpersona,apynom,agrupacion1,agrupacion2,agrupacion3,categoria,fichadas,fechadate,horario, justificaciones, anormalidades, legajo) values ('" & Replace(aDate, "'", "''") & "'," & oPersona.IDPersona & ",'" & Replace(apeynom, "'", "''") & "','" & Replace(agrupacion1, "'", "''") & "','" & Replace(agrupacion2, "'", "''") & "','" & Replace(agrupacion3, "'", "''") & "','" & Replace(categoria, "'", "''") & "','" & fichada & "','" & fechadt & "','" & horario & "','" & Replace(justificaciones, "'", "''") & "','" & Replace(anormalidades, "'", "''") & "','" & Replace(oPersona.Legajo, "'", "''") & "')"
                    cmdRpt.ExecuteNonQuery()
                    existe = True
                End If
            Loop
            dr.Close()

            If existe = True Then
                'agrego un renglon vacio que me marca el corte de agrupacion
                cmdRpt.CommandText = "insert into rptanorminf (fecha, idpersona,apynom,agrupacion1,agrupacion2,agrupacion3,categoria,fichadas,fechadate,horario, justificaciones, anormalidades, legajo) values ('" & Replace(aDate, "'", "''") & "',-1,'','','','','','',' " & fechadt & "','','','','')"
                cmdRpt.ExecuteNonQuery()
            End If

        Catch ex As Exception
            ' All three command texts are shown so the failing statement can be identified; rows
            ' inserted before the failure stay in rptanorminf.
            MessageBox.Show("error: " & ex.Message & ". cmd: " & cmd.CommandText & ". cmd1: " & cmd1.CommandText & ". cmdRPT: " & cmdRpt.CommandText, "Error en la generacion del reporte de Anormalidades", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The readers are closed here too, in case the Catch interrupted the loop. cnxRpt is
            ' disposed because this method created it, while CNX is left to the caller.
            If dr1 IsNot Nothing AndAlso Not dr1.IsClosed Then dr1.Close()
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            cnxRpt.Dispose()
        End Try
    End Sub
End Class
