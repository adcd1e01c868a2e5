Imports System.Data.OleDb

Partial Module General

    ''' <summary>
    ''' Brings the schema on fCNX up to date on every start. It adds missing tables and columns,
    ''' widens or changes column types, creates indexes, fills defaults, and shows one message box
    ''' per change. Each step is independent: most failures are caught, so one failing step does not
    ''' stop the rest. The order matters where a step uses a column or table made by an earlier one.
    ''' </summary>
    Public Function fControlBD(ByVal fCNX As OleDbConnection) As Boolean
        '   Controla vigencia de la base de datos.

        Dim oCmd As New OleDbCommand
        ' resp is never changed, so the function returns True whenever it reaches the end.
        ' Failures show up only as message boxes, or as an exception from the unguarded
        ' statements.
        Dim resp As Boolean = True
        ' sMsg is used by just three groups of CREATE INDEX steps further down. Each group clears
        ' it, appends a fragment for every index the engine accepts, and then shows at most one
        ' summary dialog built from what it collected. Nothing else in the function reads or
        ' writes sMsg. Its value therefore never carries from one group into the next, and a group
        ' in which every index already exists shows nothing at all.
        Dim sMsg As String

        ' This Try covers only wiring the command to the connection and opening it. Every
        ' statement below reuses this single oCmd and replaces its CommandText each time, so the
        ' Connection assigned here applies to all of them. Only the DirBDAtt step adds a
        ' parameter, and it clears the collection again in its Finally. Because of that, the steps
        ' otherwise run with an empty Parameters collection.
        Try
            oCmd.Connection = fCNX
            ' If Open fails, the error is swallowed and the steps inside Try blocks fail silently.
            ' The first unguarded statement then raises the error to the caller.
            If fCNX.State = ConnectionState.Closed Then fCNX.Open()

        Catch ex As Exception
        End Try

        ' The steps up to here and for a long stretch below use Jet types (TEXT(n), LONG, MEMO,
        ' COUNTER) and ADD COLUMN. On SQL Server or PostgreSQL such a statement can fail, and the
        ' error is swallowed without a message.
        If Not fControlCampo("cat_pausa_horario", "categorias", fCNX) Then
            ' Every add-column step follows the same pattern. fControlCampo is asked about the
            ' column, and the block runs only when it returns False. The message comes after
            ' ExecuteNonQuery, so it appears only when the engine accepts the ALTER. A rejected
            ' ALTER skips the message, and in this stretch the empty Catch hides the error
            ' entirely. As a result, the user sees nothing when a step fails.
            Try
                oCmd.CommandText = "ALTER TABLE categorias ADD COLUMN cat_pausa_horario TEXT(1)"
                oCmd.ExecuteNonQuery()
                ' MessageBox.Show is modal and blocks until the user closes it. On a database that
                ' needs many changes, startup therefore pauses once for every step that succeeds.
                ' On later starts most checks find their column or table already present, their
                ' blocks are skipped, and no dialog appears.
                MessageBox.Show("Se agrego el campo cat_pausa_horario  en la tabla categorias.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("permiso_procesos", "usuarios", fCNX) Then
            Try
                ' permiso_procesos is created as a one-character text column and no UPDATE follows
                ' it. Every existing usuarios row therefore holds NULL in it right after the
                ' ALTER. The same applies to each permission column below that is added without a
                ' backfill statement: permiso_mantenimiento, permiso_estaciones, permiso_download,
                ' permiso_upload, permiso_conceptos and the permiso_accesos_* columns up to
                ' permiso_accesos_notificaciones.
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_procesos TEXT(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo permiso_procesos  en la tabla usuarios.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("asis_extras_maximo", "cfgAsistencia", fCNX) Then
            Try
                ' In Jet DDL, INT declares a four-byte long integer. asis_extras_maximo and
                ' asis_extras_minimo are added by two separate steps, each with its own check and
                ' Try. If one ALTER fails, the other column can still be created, and the missing
                ' one is tried again on the next start.
                oCmd.CommandText = "ALTER TABLE cfgAsistencia ADD COLUMN asis_extras_maximo INT"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo asis_extras_maximo  en la tabla cfgAsistencia.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("asis_extras_minimo", "cfgAsistencia", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE cfgAsistencia ADD COLUMN asis_extras_minimo INT"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo asis_extras_minimo  en la tabla cfgAsistencia.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("asis_proceso_en_ejecucion", "cfgAsistencia", fCNX) Then
            Try
                ' asis_proceso_en_ejecucion is a one-character text column added without a default
                ' value. Existing cfgAsistencia rows therefore start with NULL in it, and that
                ' stays so until other code writes a value.
                oCmd.CommandText = "ALTER TABLE cfgAsistencia ADD COLUMN asis_proceso_en_ejecucion TEXT(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo asis_proceso_en_ejecucion  en la tabla cfgAsistencia.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("res_sabado_ingles", "resultados", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE resultados ADD COLUMN res_sabado_ingles TEXT(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo res_sabado_ingles en la tabla resultados.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("per_fecha_baja", "personas", fCNX) Then
            Try
                ' per_fecha_baja holds exactly eight characters. That is the length of the
                ' yyyymmdd strings that pCargarRegistraciones slices into day, month and year for
                ' fichada_fecha. No existing personas row gets a value here, so all of them start
                ' as NULL.
                oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_fecha_baja TEXT(8)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_fecha_baja en la tabla personas.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlTabla("autditoria", fCNX) Then
            Try
                ' Auditoria is created with aud_operacion as CHAR(7) and with aud_antes and
                ' aud_despues as CHAR(250). Later steps in this same function widen aud_operacion
                ' to 15 characters and switch the other two columns to MEMO. A table created here
                ' therefore reaches the wider layout in the same run. idAuditoria is a plain
                ' INTEGER, not a COUNTER, so this definition gives it no automatic values.
                oCmd.CommandText = "CREATE TABLE Auditoria (aud_Fecha DATETIME, aud_idusuario INTEGER, aud_funcion CHAR(15), aud_operacion CHAR(7), aud_antes CHAR(250), aud_despues CHAR(250), idAuditoria INTEGER);"

                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito la tabla Auditoria", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
            End Try
        End If

        If Not fControlTabla("expoSSJJ", fCNX) Then
            Try
                ' expoSSJJ is defined without a fecha column and with concepto_expo as CHAR(10).
                ' The next step adds fecha whenever the check reports it missing, so a table
                ' created here gets that column in the same run. A step near the end of the
                ' function widens concepto_expo to 13 characters.
                oCmd.CommandText = "CREATE TABLE expoSSJJ (idPersona INTEGER, legajo CHAR(10), apynom CHAR(50), agrupacion1 CHAR(30), agrupacion2 CHAR(30), agrupacion3 CHAR(30), categoria CHAR(25), concepto_etiqueta CHAR(30), concepto_codigo CHAR(6),  concepto_expo CHAR(10) , concepto_tipo CHAR(1), concepto_valor INTEGER);"

                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego la tabla expoSSJJ con exito", "Control de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
            End Try
        End If


        If Not fControlCampo("fecha", "expossjj", fCNX) Then
            Try
                ' The table name is written in lower case here. Jet matches table names without
                ' regard to case, so this statement reaches the expoSSJJ table created just above.
                ' The fecha index in the index group below depends on this column. On a run where
                ' the column is added here, that index can therefore be created in the same pass.
                oCmd.CommandText = "ALTER TABLE expossjj ADD COLUMN fecha TEXT(8)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo fecha  en la tabla expoSSJJ.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        'campos de auditoria para textos devueltos por data reader
        Try
            ' These resize statements run on every start without checking the current size. An
            ' engine that rejects them leaves the column as it is, and the error is ignored.
            oCmd.CommandText = "ALTER TABLE rptanorminf ALTER COLUMN anormalidades text(100)"
            ' Each of these four resize statements sits in its own Try. A rejection of one column,
            ' for example because it does not exist in rptanorminf, does not stop the resizing of
            ' the others.
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            oCmd.CommandText = "ALTER TABLE rptanorminf ALTER COLUMN justificaciones text(100)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            oCmd.CommandText = "ALTER TABLE rptanorminf ALTER COLUMN fichadas text(100)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            oCmd.CommandText = "ALTER TABLE rptanorminf ALTER COLUMN horario text(100)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' sMsg collects the names of indexes created in this run. It is reset before each index
        ' group so each message lists only its own group.
        sMsg = ""
        'indices de las tablas para mejorar el rendimiento
        Try
            ' Each CREATE INDEX fails once the index exists. Only indexes created in this run are
            ' appended to sMsg, so the message appears only when at least one is new.
            oCmd.CommandText = "CREATE INDEX Fecha ON rptAnorminf (fecha)"
            oCmd.ExecuteNonQuery()
            ' This first step assigns to sMsg instead of appending to it, which is correct only
            ' because sMsg was cleared just before. Example: on a database where only the
            ' rptFichaInf indexes on legajo and Apynom are new, every other statement fails. The
            ' dialog then reads "Se crearon los indices: legajo en la tabla rptFichaInf, apynom en
            ' la tabla rptFichaInf, ".
            sMsg = "Fecha en la tabla rptAnormInf, "
        Catch ex As Exception
        End Try

        Try
            ' The index names Fecha, legajo and Apynom repeat on rptAnorminf, rptEntSaInf and
            ' rptFichaInf. In Jet, index names only need to be unique within one table, so these
            ' repeated names do not collide with each other.
            oCmd.CommandText = "CREATE INDEX legajo ON rptAnorminf (legajo)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "legajo en la tabla rptAnormInf, "
        Catch ex As Exception
        End Try

        Try
            oCmd.CommandText = "CREATE INDEX Apynom ON rptAnorminf (Apynom)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "apynom en la tabla rptAnormInf, "
        Catch ex As Exception
        End Try


        Try
            oCmd.CommandText = "CREATE INDEX Fecha ON rptEntSaInf (fecha)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "fecha en la tabla rptEntSaInf, "
        Catch ex As Exception
        End Try

        Try
            oCmd.CommandText = "CREATE INDEX legajo ON rptEntSaInf (legajo)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "legajo en la tabla rptEntSaInf, "
        Catch ex As Exception
        End Try

        Try
            oCmd.CommandText = "CREATE INDEX Apynom ON rptEntSaInf (Apynom)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "apynom en la tabla rptEntSaInf, "
        Catch ex As Exception
        End Try


        Try
            oCmd.CommandText = "CREATE INDEX Fecha ON rptFichaInf (fecha)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "fecha en la tabla rptFichaInf, "
        Catch ex As Exception
        End Try

        Try
            oCmd.CommandText = "CREATE INDEX legajo ON rptFichaInf (legajo)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "legajo en la tabla rptFichaInf, "
        Catch ex As Exception
        End Try

        Try
            oCmd.CommandText = "CREATE INDEX Apynom ON rptFichaInf (Apynom)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "apynom en la tabla rptFichaInf, "
        Catch ex As Exception
        End Try

        Try
            oCmd.CommandText = "CREATE INDEX legajo ON rptResHoInf (legajo)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "legajo en la tabla rptResHoInf, "
        Catch ex As Exception
        End Try

        Try
            oCmd.CommandText = "CREATE INDEX Apynom ON rptResHoInf (Apynom)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "apynom en la tabla rptResHoInf, "
        Catch ex As Exception
        End Try

        Try
            oCmd.CommandText = "CREATE INDEX fecha ON expoSSJJ (fecha)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "fecha en la tabla expoSSJJ. "
        Catch ex As Exception
        End Try

        ' Shown only if at least one index in this group was created in this run.
        If sMsg.Length > 0 Then MessageBox.Show("Se crearon los indices: " & sMsg, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)


        If Not fControlCampo("legajo", "rptAnorminf", fCNX) Then
            Try
                ' The CREATE INDEX legajo statements for the report tables run before these
                ' add-legajo steps. On a database where one of those tables lacks legajo, its
                ' index fails in this run with the error ignored. It is then created on the next
                ' start, once this step has added the column.
                oCmd.CommandText = "ALTER TABLE rptAnorminf ADD COLUMN legajo TEXT(10)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo legajo en la tabla rptAnorminf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("legajo", "rptEntSaInf", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE rptEntSaInf ADD COLUMN legajo TEXT(10)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo legajo en la tabla rptEntSaInf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("legajo", "rptFichaInf", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE rptFichaInf ADD COLUMN legajo TEXT(10)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo legajo en la tabla rptFichaInf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("legajo", "rptResHoInf", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE rptResHoInf ADD COLUMN legajo TEXT(10)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo legajo en la tabla rptResHoInf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("observaciones", "rptFichaInf", fCNX) Then
            Try
                ' observaciones is created here as 25 characters in both rptFichaInf and
                ' rptEntSaInf. A step near the end widens the rptEntSaInf column to 50 characters
                ' on every start while it exists. Nothing in this function widens the rptFichaInf
                ' one.
                oCmd.CommandText = "ALTER TABLE rptFichaInf ADD COLUMN observaciones TEXT(25)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo observaciones en la tabla rptFichaInf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("observaciones", "rptEntSaInf", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE rptEntSaInf ADD COLUMN observaciones TEXT(25)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo observaciones en la tabla rptEntSaInf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("asis_archivo_ssjj", "cfgasistencia", fCNX) Then
            Try
                ' asis_archivo_ssjj gets room for 250 characters and no backfill. Existing
                ' cfgasistencia rows keep NULL until other code stores a value in it.
                oCmd.CommandText = "ALTER TABLE cfgasistencia ADD COLUMN asis_archivo_ssjj TEXT(250)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo asis_archivo_ssjj en la tabla cfgAsistencia.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

            End Try
        End If


        If Not fControlCampo("asis_nocturnas_discriminar", "cfgasistencia", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE cfgasistencia ADD COLUMN asis_nocturnas_discriminar TEXT(1)"
                oCmd.ExecuteNonQuery()
                ' Every existing row gets 'N' right after the column is added, so code that reads
                ' this column does not see NULL for old rows.
                oCmd.CommandText = "UPDATE cfgasistencia SET  asis_nocturnas_discriminar = 'N'"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo asis_nocturnas_discriminar en la tabla cfgAsistencia.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        ' This data repair runs on every start. Once no row matches the old value, it updates
        ' nothing.
        Try
            oCmd.CommandText = "UPDATE auditoria SET  aud_funcion = 'Categorias' where aud_funcion = 'Cateforias'"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        If Not fControlCampo("fer_cruce_dia", "feriados", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE feriados ADD COLUMN fer_cruce_dia TEXT(1)"
                oCmd.ExecuteNonQuery()
                ' Here the UPDATE runs before the message, so the dialog confirms both the new
                ' column and its 'N' default. If the UPDATE fails, no dialog appears, and later
                ' starts find the column and skip the whole block. The same order is used for
                ' res_feriado_cruce_dia, res_feriado_manana and nov_fer_cruce_dia.
                oCmd.CommandText = "UPDATE feriados SET  fer_cruce_dia = 'N'"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo fer_cruce_dia en la tabla FERIADOS.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("res_feriado_cruce_dia", "resultados", fCNX) Then
            Try
                ' resultados receives two separate one-character columns, res_feriado_cruce_dia
                ' and res_feriado_manana. Each has its own check, and each is filled with 'N' for
                ' existing rows only in the pass that adds it.
                oCmd.CommandText = "ALTER TABLE resultados ADD COLUMN res_feriado_cruce_dia TEXT(1)"
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE resultados SET  res_feriado_cruce_dia = 'N'"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo res_feriado_cruce_dia en la tabla resultados.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("res_feriado_manana", "resultados", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE resultados ADD COLUMN res_feriado_manana TEXT(1)"
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE resultados SET  res_feriado_manana = 'N'"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo res_feriado_manana en la tabla resultados.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("nov_fer_cruce_dia", "novedades", fCNX) Then
            Try
                ' nov_fer_cruce_dia in novedades follows the same add-then-fill order. The result
                ' is a three-way set: feriados, resultados and novedades each get a cruce_dia flag
                ' defaulting to 'N'.
                oCmd.CommandText = "ALTER TABLE novedades ADD COLUMN nov_fer_cruce_dia TEXT(1)"
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE novedades SET  nov_fer_cruce_dia = 'N'"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo nov_fer_cruce_dia en la tabla novedades.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        Try
            ' Concepts 7, 8 and 9 are set non-selectable on every start, so a manual change to
            ' them does not survive a restart.
            oCmd.CommandText = "UPDATE conceptos SET  con_seleccionable = 'N' where idconcepto in (7,8,9) "
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' The inserted row sets con_exportacion to an empty string, con_seleccionable to 'N'
            ' and the numbers 30 and 5 for con_UL and con_tolerancia. idconcepto is not listed, so
            ' the engine assigns it, and the DELETE that follows depends on that assigned value.
            oCmd.CommandText = "INSERT INTO conceptos (con_etiqueta, con_tipo, con_exportacion, con_codigo, con_UL, con_tolerancia, con_seleccionable)  values ('Hs Ext Feriado Noct','H','','hEFerN',30,5,'N')"
            oCmd.ExecuteNonQuery()
            ' The insert and the delete share one Try, so the delete runs only if the insert
            ' succeeds. Example: with counters assigned in rising order and the highest existing
            ' id at 24, the new row gets 25 and survives. On every later start the insert gets 26
            ' or more and this delete removes it again. The delete also removes any other row
            ' above 25.
            oCmd.CommandText = "DELETE FROM conceptos WHERE idconcepto > 25"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        If Not fControlCampo("hNocFeriado", "rptreshoinf", fCNX) Then
            Try
                ' LONG is Jet's four-byte integer type. hNocFeriado and hDescuento are each added
                ' to rptreshoinf and rptfichainf by separate steps. Each of the four columns is
                ' therefore checked, added and reported on its own, and any of them can be missing
                ' while the others exist.
                oCmd.CommandText = "ALTER TABLE rptreshoinf ADD COLUMN hNocFeriado LONG"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo hNocFeriado en la tabla rptreshoinf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("hNocFeriado", "rptfichainf", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE rptfichainf ADD COLUMN hNocFeriado LONG"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo hNocFeriado en la tabla rptfichainf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("hDescuento", "rptfichainf", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE rptfichainf ADD COLUMN hDescuento LONG"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo hDescuento en la tabla rptfichainf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("hDescuento", "rptreshoinf", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE rptreshoinf ADD COLUMN hDescuento LONG"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo hDescuento en la tabla rptreshoinf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("asis_leer_reloj_al_procesar", "cfgasistencia", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE cfgasistencia ADD COLUMN asis_leer_reloj_al_procesar text(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo asis_leer_reloj_al_procesar en la tabla cfgAsistencia.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The backfill runs only in the pass that adds the column. If it fails after the
                ' ADD, later starts find the column and skip this block, so existing rows keep
                ' NULL. The same holds for every add-then-update block in this function.
                oCmd.CommandText = "UPDATE cfgasistencia SET asis_leer_reloj_al_procesar = 'N'"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If

        Try
            ' hNocExtras4 is declared LONG on every start, with no presence check before it. Where
            ' the column is already LONG, the type stays the same. Where the column or table is
            ' absent, the engine rejects the statement and the error is ignored.
            oCmd.CommandText = "ALTER TABLE rptreshoinf ALTER COLUMN hNocExtras4 LONG"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' pCargarEstaciones fills its list from idestacion and est_descripcion, the two columns
        ' defined here, using a query supplied by its caller. idEstacion is a COUNTER, so the
        ' engine numbers new stations. Est_Descripcion is limited to 25 characters.
        If Not fControlTabla("Estaciones", fCNX) Then
            Try
                ' COUNTER is the Jet autonumber type. No primary key is declared.
                oCmd.CommandText = "CREATE TABLE Estaciones (idEstacion COUNTER, Est_Descripcion CHAR(25)) ;"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito la tabla Estaciones", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
            End Try
        End If


        If Not fControlCampo("rel_estacion", "registradores", fCNX) Then
            Try
                ' fBuscarRegistrador turns a NULL rel_estacion into -1. Rows set by the backfill
                ' below therefore read back as station 0, while devices inserted later without a
                ' station read as -1. If the backfill fails, the older rows also read as -1.
                oCmd.CommandText = "ALTER TABLE registradores ADD COLUMN rel_estacion LONG"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo rel_estacion en la tabla registradores.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Runs after the message. If this UPDATE fails, the user was already told the
                ' column was added, and no later start applies the 0.
                oCmd.CommandText = "UPDATE registradores SET rel_estacion = 0"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If


        If Not fControlTabla("Huellas", fCNX) Then
            Try
                ' hue_tmp is MEMO, so its content is not held to the 255-character ceiling of Jet
                ' TEXT columns. The table has no key, so nothing stops the same idPersona and
                ' hue_dedo pair from appearing more than once.
                oCmd.CommandText = "CREATE TABLE Huellas (idPersona LONG, hue_dedo CHAR(1), hue_tmp MEMO) ;"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito la tabla Huellas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
            End Try
        End If


        If Not fControlCampo("per_privilegio_reloj", "personas", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_privilegio_reloj LONG"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_privilegio_reloj en la tabla personas.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The concatenation produces "= 0" as a numeric literal for the LONG column.
                oCmd.CommandText = "UPDATE personas SET  per_privilegio_reloj = " & 0
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("per_privilegio_reloj", "personas", fCNX) Then
            Try
                ' per_clave_reloj is declared CHAR(15) here. A later step adds per_clave_reloj as
                ' TEXT(8) with a '0' backfill, but only when the column is still absent at that
                ' point.
                oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_clave_reloj CHAR(15)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_clave_reloj en la tabla personas.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("permiso_mantenimiento", "usuarios", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_mantenimiento text(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo permiso_mantenimiento en la tabla usuarios.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

            End Try
        End If

        If Not fControlCampo("permiso_estaciones", "usuarios", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_estaciones text(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo permiso_estaciones en la tabla usuarios.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

            End Try
        End If


        If Not fControlCampo("permiso_download", "usuarios", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_download text(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo permiso_download en la tabla usuarios.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

            End Try
        End If

        If Not fControlCampo("permiso_upload", "usuarios", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_upload text(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo permiso_upload en la tabla usuarios.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

            End Try
        End If

        If Not fControlCampo("permiso_conceptos", "usuarios", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_conceptos text(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo permiso_conceptos en la tabla usuarios.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

            End Try
        End If


        If Not fControlCampo("com_ftp", "cfgComunicacion", fCNX) Then
            Try
                ' The FTP settings are spread over five columns, each added by its own step:
                ' com_ftp, com_ftp_server, com_ftp_puerto, com_ftp_usuario and com_ftp_clave. A
                ' failure in one leaves the others in place. Only com_ftp_puerto is numeric, and
                ' none of the five gets a backfill.
                oCmd.CommandText = "ALTER TABLE cfgComunicacion ADD COLUMN com_ftp text(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo com_ftp en la tabla cfgComunicacion.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

            End Try
        End If

        If Not fControlCampo("com_ftp_server", "cfgComunicacion", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE cfgComunicacion ADD COLUMN com_ftp_server text(50)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo com_ftp_server en la tabla cfgComunicacion.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

            End Try
        End If

        If Not fControlCampo("com_ftp_puerto", "cfgComunicacion", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE cfgComunicacion ADD COLUMN com_ftp_puerto INT"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo com_ftp_puerto en la tabla cfgComunicacion.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

            End Try
        End If

        If Not fControlCampo("com_ftp_usuario", "cfgComunicacion", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE cfgComunicacion ADD COLUMN com_ftp_usuario text(50)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo com_ftp_usuario en la tabla cfgComunicacion.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("com_ftp_clave", "cfgComunicacion", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE cfgComunicacion ADD COLUMN com_ftp_clave text(50)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo com_ftp_clave en la tabla cfgComunicacion.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

            End Try
        End If

        If Not fControlCampo("com_formato_sap", "cfgComunicacion", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE cfgComunicacion ADD COLUMN com_formato_sap text(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo com_formato_sap en la tabla cfgComunicacion.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

            End Try
        End If


        ' BYTE columns hold 0 to 255 and BIT columns are yes/no flags in Jet.
        If Not fControlTabla("cfgAccesos", fCNX) Then
            Try
                ' cfgAccesos is created empty, and nothing in this function inserts a row into it.
                ' On a table created in this run, every later UPDATE cfgAccesos backfill therefore
                ' changes zero rows. Those are the updates for acc_mail_visitado,
                ' acc_imprimir_credencial_visita, acc_perfilVisitas and acc_SMTP_ssl.
                oCmd.CommandText = "CREATE TABLE cfgAccesos (acc_timeout BYTE, acc_reintentos BYTE, acc_duplicadas BIT, " _
                    & "acc_lotecomandos INTEGER, acc_sincroauto BIT, acc_difmax BYTE, " _
                    & "acc_mail_act BIT, acc_mail_AT_sincom BIT, acc_mail_AT_fuehor BIT, " _
                    & "acc_mail_AT_ficerr BIT, acc_SMTP_url TEXT(255), acc_SMTP_pto LONG, " _
                    & "acc_SMTP_usu TEXT(50), acc_SMTP_psw TEXT(50), acc_SMTP_rte TEXT(255), " _
                    & "acc_SMTP_des TEXT(255), acc_ET_sincom BYTE, acc_ET_fuehor BYTE, " _
                    & " acc_ET_ficerr BYTE);"

                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito la tabla cfgAccesos", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
            End Try
        End If

        ' This covers a cfgAccesos table that already existed without the column. A table created
        ' just above already has it, so this check finds it and does nothing.
        If Not fControlCampo("acc_SMTP_url", "cfgAccesos", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE cfgAccesos ADD COLUMN acc_SMTP_url text(255)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo acc_SMTP_url en la tabla cfgAccesos.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlTabla("comandos", fCNX) Then
            Try
                ' idComando is a COUNTER and cmd_idReloj a plain LONG with no foreign key.
                ' cmd_comando starts at 255 characters. A later step resizes it to TEXT(255) on
                ' every start, which keeps a table created here at the same width.
                oCmd.CommandText = "CREATE TABLE comandos (idComando COUNTER, cmd_idReloj LONG, cmd_comando TEXT (255), cmd_descripcion TEXT(50));"

                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito la tabla comandos", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
            End Try
        End If

        If Not fControlTabla("AlertasTEcnicos", fCNX) Then
            Try
                ' alr_fecha and alr_hora are stored as eight-character text. The three indexes on
                ' alr_fecha, alr_hora and alr_idreloj are created by separate steps further down
                ' that run on every start. Unlike the table steps above, this Catch shows the
                ' error text, so a failed CREATE is visible.
                oCmd.CommandText = "CREATE TABLE AlertasTEcnicos (alr_fecha TEXT(8), alr_hora TEXT (8), alr_idReloj LONG, alr_descripcion TEXT(50), alr_informacion TEXT(100)); "

                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito la tabla AlertasTEcnicos", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
                MessageBox.Show("alertas tecnicos   " & ex.Message)
            End Try
        End If


        If Not fControlCampo("permiso_accesos_cfg", "usuarios", fCNX) Then
            Try
                ' From this step on, the add-column Catch blocks show the exception text instead
                ' of ignoring it. A rejected ALTER now produces a dialog on every start until the
                ' column exists.
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_accesos_cfg text(1)"

                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito el campo permiso_accesos_cfg en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
                MessageBox.Show("alertas tecnicos   " & ex.Message)
            End Try
        End If

        If Not fControlCampo("permiso_accesos_horarios", "usuarios", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_accesos_horarios text(1)"

                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito el campo permiso_accesos_horarios en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
                MessageBox.Show("alertas tecnicos   " & ex.Message)
            End Try
        End If

        If Not fControlCampo("permiso_accesos_accesos", "usuarios", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_accesos_accesos text(1)"

                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito el campo permiso_accesos_accesos en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
                MessageBox.Show("alertas tecnicos   " & ex.Message)
            End Try
        End If

        If Not fControlCampo("permiso_accesos_perfiles", "usuarios", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_accesos_perfiles text(1)"

                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito el campo permiso_accesos_perfiles en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
                MessageBox.Show("alertas tecnicos   " & ex.Message)
            End Try
        End If

        If Not fControlCampo("permiso_accesos_notificaciones", "usuarios", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_accesos_notificaciones text(1)"

                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito el campo permiso_accesos_notificaciones en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
                MessageBox.Show("alertas tecnicos   " & ex.Message)
            End Try
        End If

        If Not fControlTabla("AccesosHorarios", fCNX) Then
            Try
                ' A row holds one code character, a 30-character description and two INT values,
                ' plus one BIT flag per weekday from horacc_lunes through horacc_domingo.
                ' idHorario is a COUNTER. No key or constraint is declared on any of these
                ' columns.
                oCmd.CommandText = "CREATE TABLE AccesosHorarios " _
                    & "(idHorario COUNTER, horacc_codigo  TEXT(1), horacc_descripcion TEXT(30), " _
                    & "horacc_desde INT, horacc_hasta INT, " _
                    & " horacc_lunes BIT, horacc_martes BIT, horacc_miercoles BIT, horacc_jueves BIT, " _
                    & "horacc_viernes BIT, horacc_sabado BIT, horacc_domingo BIT)"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito la tabla AccesosHorarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show("Actualizacion de tablas: Creando tabla AccesosHorarios. Error: " & ex.Message)
            End Try
        End If

        ' The product-dependent updates below have no Try. A failure to open here, or to execute
        ' them, ends the function with an exception instead of being swallowed like the other
        ' steps.
        If (fCNX.State = ConnectionState.Closed) Then fCNX.Open()

        ' Concept 5 is rewritten on every start according to sPRODUCTO. Any other product value
        ' leaves it unchanged.
        If sPRODUCTO = pF22 Then
            oCmd.CommandText = "UPDATE conceptos set con_seleccionable = 'N' where idconcepto = 5"
            oCmd.ExecuteNonQuery()
        ElseIf sPRODUCTO = pAsisXXI Or sPRODUCTO = pAsisWP Then
            oCmd.CommandText = "UPDATE conceptos set con_seleccionable = 'S' where idconcepto = 5"
            oCmd.ExecuteNonQuery()
        End If

        If Not fControlTabla("AccesosAccesos", fCNX) Then
            Try
                ' AccesosAccesos is created with acc_codigo already in it. For a table created
                ' here, the next step's check therefore finds the column and does nothing. That
                ' step only adds acc_codigo to an AccesosAccesos table that existed without it.
                oCmd.CommandText = "CREATE TABLE AccesosAccesos(idAcceso COUNTER, acc_descripcion  TEXT(30), acc_codigo TEXT(6))"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla AccesosAccesosos", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Actualizacion de tablas: Creando tabla AccesosAccesos. Error: " & ex.Message)
            End Try
        End If

        If Not fControlCampo("acc_codigo", "accesosaccesos", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE accesosaccesos ADD COLUMN acc_codigo TEXT(6)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito el campo acc_codigo en la tabla accesosaccesos", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("campo: acc_codigo, tabla: accesosaccesos. Error: " & ex.Message)
            End Try
        End If

        If Not fControlTabla("Rel_Acceso_Registradores", fCNX) Then
            Try
                ' Both columns are LONG, and no key or unique constraint is declared. The database
                ' itself therefore accepts the same idAcceso and idReloj pair more than once, and
                ' any duplicate control has to happen in the code that writes the table.
                oCmd.CommandText = "CREATE TABLE Rel_Acceso_Registradores (idAcceso LONG, idReloj LONG)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla Rel_Acceso_Registradores", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Actualizacion de tablas: Creando tabla Rel_Acceso_Registradores. Error: " & ex.Message)
            End Try
        End If

        Try
            ' The reopen sits inside the same Try as the rel_ip resize, so a failure to reopen is
            ' swallowed together with it. The resize to 255 characters runs on every start. Where
            ' rel_ip is already that width, it leaves the column as it is.
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If

            oCmd.CommandText = "ALTER TABLE registradores ALTER COLUMN rel_ip TEXT(255)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'Notificaciones
        If Not fControlTabla("AccesosNotificaciones", fCNX) Then
            Try
                ' not_activa, not_mail and not_pantalla are BIT flags, and not_registrador and
                ' not_persona are LONG values. not_rtte and not_dtno hold up to 100 characters
                ' each. idNotificacion is a COUNTER with no key declared.
                oCmd.CommandText = "CREATE TABLE AccesosNotificaciones (idNotificacion COUNTER, not_activa BIT ," _
                & " not_mail BIT, not_codigo TEXT(6), not_descripcion TEXT(20), " _
                & " not_pantalla BIT, not_registrador LONG, not_evento TEXT (20), not_persona LONG, " _
                & "not_rtte TEXT(100) , not_dtno TEXT(100))"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla AccesosNotificaciones", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Actualizacion de tablas: Creando tabla AccesosNotificaciones. Error: " & ex.Message)
            End Try
        End If


        ' If AccesosPerfiles still has an idReloj column, the table is dropped with all its rows.
        ' This must come before the existence check below, so the same run recreates it with only
        ' idPerfil and per_descripcion.
        If fControlCampo("idReloj", "AccesosPerfiles", fCNX) Then
            Try
                oCmd.CommandText = "DROP TABLE AccesosPerfiles"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If

        If Not fControlTabla("AccesosPerfiles", fCNX) Then
            Try
                oCmd.CommandText = "CREATE TABLE AccesosPerfiles " _
                    & "(idPerfil COUNTER, per_descripcion TEXT(25))"

                ' For a table just dropped by the previous step, this check finds it missing and
                ' recreates it in the same run. That is why the drop must come first. The success
                ' dialog also appends fCNX.ConnectionString to its text.
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla AccesosPerfiles " & fCNX.ConnectionString, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Actualizacion de tablas: Creando tabla AccesosPerfiles. Error: " & ex.Message)
            End Try
        End If

        If Not fControlTabla("AccesosRelPerfilRegistradoresHorarios", fCNX) Then
            Try
                ' All four columns are LONG, with no key. A row ties one idPerfil and one idReloj
                ' to two horario ids, idHorario1 and idHorario2, and nothing at the database level
                ' restricts repeats.
                oCmd.CommandText = "CREATE TABLE AccesosRelPerfilRegistradoresHorarios " _
                    & "(idPerfil LONG, idReloj LONG, idHorario1 LONG, idHorario2 LONG)"

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla AccesosRelPerfilRegistradoresHorarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Actualizacion de tablas: Creando tabla AccesosRelPerfilRegistradoresHorarios. Error: " & ex.Message)
            End Try
        End If


        ' Reset so this message lists only the indexes from this group.
        sMsg = ""
        Try
            oCmd.CommandText = "CREATE INDEX RFecha ON resultados (res_fecha)"
            oCmd.ExecuteNonQuery()
            ' As in the first index group, the first step assigns instead of appending. Example:
            ' if RFecha and RidPersona already exist but the two fichada indexes are new, the
            ' first two statements fail. The dialog then reads "Se crearon los indices:
            ' fichada_res_fecha en la tabla fichadaResultado, fichada_fecha en la tabla fichada,
            ' ".
            sMsg = "res_Fecha en la tabla resultados, "
        Catch ex As Exception
        End Try
        Try
            oCmd.CommandText = "CREATE INDEX RidPersona ON resultados (res_idPersona)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "res_idPersona en la tabla resultados, "
        Catch ex As Exception
        End Try
        Try
            oCmd.CommandText = "CREATE INDEX FRfecha ON fichadasResultado (fichada_res_fecha)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "fichada_res_fecha en la tabla fichadaResultado, "
        Catch ex As Exception
        End Try
        Try
            oCmd.CommandText = "CREATE INDEX FFecha ON fichadas (fichada_fecha)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "fichada_fecha en la tabla fichada, "
        Catch ex As Exception
        End Try
        If sMsg.Length > 0 Then MessageBox.Show("Se crearon los indices: " & sMsg, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)


        'tabla personas: agregos los campos para los perfiles de acceso
        Try
            ' Before many of the steps below, the connection is reopened if it is closed.
            ' ExecuteNonQuery on a closed connection throws, and inside these Try blocks that
            ' error would be swallowed without notice.
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' There is no presence check here. The engine rejects a column that already exists,
            ' and that caught error is the normal path on every start after the first. The message
            ' box is reached only when the ALTER succeeds.
            oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_idPerfil LONG"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla personas. Se agrego el campo per_idPerfil.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
        End Try
        ' This backfill, like the product flag update, sits outside any Try. If it fails, the
        ' exception ends this function and goes to the caller, and every step below is skipped.
        ' Rows with no profile get -1 on every start, not only after the column is added.
        oCmd.CommandText = "update   personas   set per_idperfil = -1  where per_idperfil is null"
        oCmd.ExecuteNonQuery()

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' rel_estado is added without a backfill. fBuscarRegistrador turns a NULL rel_estado
            ' into an empty string, so devices that predate this column read back with an empty
            ' Estado rather than raising an error there.
            oCmd.CommandText = "ALTER TABLE registradores ADD COLUMN rel_estado TEXT(1)"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla registradores. Se agrego el campo rel_estado.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' fichada_idreloj is added without a presence check and without a backfill. Existing
            ' fichadas rows therefore hold NULL in it, and on every later start the ALTER is
            ' rejected and the error ignored.
            oCmd.CommandText = "ALTER TABLE fichadas ADD COLUMN fichada_idreloj LONG"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla fichadas. Se agrego el campo fichada_idreloj.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_tipo_persona INT"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla personas. Se agrego el campo per_tipo_persona.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' This UPDATE runs only when the column was just added. The next statement fills NULLs
            ' on every start, so rows inserted without a value also end up as 0.
            oCmd.CommandText = "UPDATE personas SET per_tipo_persona = 0"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            oCmd.CommandText = "UPDATE personas SET per_tipo_persona = 0 where  per_tipo_persona is null"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' Like the other unchecked ADDs in this stretch, this statement relies on the engine
            ' rejecting a column that already exists. The dialog is reached only on the run where
            ' the column is actually created.
            oCmd.CommandText = "ALTER TABLE CfgComunicacion ADD COLUMN com_comunicacion_en_ejecucion BIT"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla CfgComunicacion. Se agrego el campo com_comunicacion_en_ejecucion.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' hue_dedo and hue_tmp are the same columns that the Huellas CREATE TABLE above
            ' defines. These two steps cover a huellas table that existed without them. On a table
            ' that already has them, including one created earlier in this run, the ALTER is
            ' rejected and ignored.
            oCmd.CommandText = "ALTER TABLE huellas ADD COLUMN hue_dedo TEXT(1)"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla huellas. Se agrego el campo hue_dedo.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            oCmd.CommandText = "ALTER TABLE huellas ADD COLUMN hue_tmp MEMO"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla huellas. Se agrego el campo hue_tmp.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' fichada_evento is set to three characters on every start, with no check first. Where
            ' it already has that definition the data is left as it is, and where the column is
            ' missing the error is ignored.
            oCmd.CommandText = "ALTER TABLE fichadas ALTER COLUMN fichada_evento TEXT(3)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            oCmd.CommandText = "ALTER TABLE comandos ALTER COLUMN cmd_comando TEXT(255)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' aud_operacion was declared CHAR(7) in the Auditoria definition above. This statement
            ' gives it room for 15 characters and is sent on every start, with any error ignored.
            oCmd.CommandText = "ALTER TABLE auditoria ALTER COLUMN aud_operacion TEXT(15)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        If Not fControlTabla("rptAccEventos", fCNX) Then
            Try
                ' The date is kept twice: Fecha as eight-character text and FechaDate as DATETIME.
                ' Each gets its own index below. The Agrupacion columns are declared TEXT(30)
                ' here, and a later step resizes them to 30 again on every start.
                oCmd.CommandText = "CREATE TABLE rptAccEventos (idPersona LONG, Apynom TEXT(40), " _
                    & "Agrupacion1 TEXT(30), Agrupacion2 TEXT(30), Agrupacion3 TEXT(30), Categoria TEXT(25), " _
                    & "Fecha TEXT(8), FechaDate DATETIME, " _
                    & " Evento TEXT(25), Observacion TEXT(30))"

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla rptAccEventos", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' These indexes are built only right after the table is created. If one fails, the
                ' remaining ones are skipped, and the message shows the command that failed.
                oCmd.CommandText = "CREATE INDEX idPersona ON rptAccEventos (idPersona)"
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "CREATE INDEX apynom ON rptAccEventos (apynom)"
                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "CREATE INDEX agrp1 ON rptAccEventos (agrupacion1)"
                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "CREATE INDEX agrp2 ON rptAccEventos (agrupacion2)"
                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "CREATE INDEX agrp3 ON rptAccEventos (agrupacion3)"
                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "CREATE INDEX Categoria ON rptAccEventos (Categoria)"
                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "CREATE INDEX Fecha ON rptAccEventos (Fecha)"
                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "CREATE INDEX FechaDate ON rptAccEventos (FechaDate)"
                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "CREATE INDEX Evento ON rptAccEventos (Evento)"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("Actualizacion de tablas: Creando tabla rptAccEventos. Error: " & ex.Message & ". CMD= " & oCmd.CommandText)
            End Try

        End If

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' Like per_idPerfil, this step has no presence check and depends on the engine
            ' rejecting a column that already exists. The dialog appears only on the run that
            ' creates per_destino.
            oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_destino LONG"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla personas. Se agrego el campo per_destino.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' per_empresa_visita is 25 characters wide. That matches the EmpresaVisita column that
            ' a later step adds to rptAccEventos, so a value from one fits in the other without
            ' being cut.
            oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_empresa_visita TEXT (25)"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla personas. Se agrego el campo per_empresa_visita.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            oCmd.CommandText = "ALTER TABLE fichadas ADD COLUMN fichada_visitado LONG"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla fichadas. Se agrego el campo fichada_visitado.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The index is created only in the pass that adds the column. Once the column exists,
            ' the ALTER throws first and this statement is skipped. The same holds for the other
            ' ADD-plus-index blocks below.
            oCmd.CommandText = "CREATE INDEX idVisitado ON fichadas (fichada_visitado)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' The new hora column is five characters wide, and its index indHORA is created right
            ' after it in the same Try. On a rptAccEventos table that was just created in this
            ' run, hora is still missing, so this step adds it in the same pass.
            oCmd.CommandText = "ALTER TABLE rptAccEventos ADD COLUMN hora TEXT(5)"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla rptAccEventos. Se agrego el campo hora.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oCmd.CommandText = "CREATE INDEX indHORA ON rptAccEventos (hora)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            oCmd.CommandText = "ALTER TABLE rptAccEventos ADD COLUMN EmpresaVisita TEXT(25)"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla rptAccEventos. Se agrego el campo EmpresaVisita.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oCmd.CommandText = "CREATE INDEX indEmpVISITA ON rptAccEventos (EmpresaVisita)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' Visitado is 40 characters wide, the same as Apynom in the rptAccEventos definition.
            ' Registrador, added next, is 30 characters.
            oCmd.CommandText = "ALTER TABLE rptAccEventos ADD COLUMN Visitado TEXT(40)"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla rptAccEventos. Se agrego el campo Visitado.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oCmd.CommandText = "CREATE INDEX indVISITADO ON rptAccEventos (visitado)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            oCmd.CommandText = "ALTER TABLE rptAccEventos ADD COLUMN Registrador TEXT(30)"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla rptAccEventos. Se agrego el campo Registrador.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oCmd.CommandText = "CREATE INDEX indREGISTRADOR ON rptAccEventos (registrador)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        ' These run on every start. An index that already exists is rejected by the engine and the
        ' error is ignored, so only the first successful run creates them.
        Try
            oCmd.CommandText = "CREATE INDEX indFECHA ON alertasTecnicos (alr_fecha)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            oCmd.CommandText = "CREATE INDEX indHORA ON alertasTecnicos (alr_hora)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            oCmd.CommandText = "CREATE INDEX indRELOJ ON alertasTecnicos (alr_idreloj)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            ' per_vencimiento1 and per_vencimiento2 are each 30 characters wide. Each is added in
            ' its own Try together with its index, so one can be created while the other fails.
            oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_vencimiento1 TEXT(30)"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla personas. Se agrego el campo per_vencimiento1.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oCmd.CommandText = "CREATE INDEX indVencimiento1 ON personas (per_vencimiento1)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            If (fCNX.State = ConnectionState.Closed) Then
                fCNX.Open()
            End If
            oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_vencimiento2 TEXT(30)"
            oCmd.ExecuteNonQuery()
            MessageBox.Show("Se actualizo la tabla personas. Se agrego el campo per_vencimiento2.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oCmd.CommandText = "CREATE INDEX indVencimiento2 ON personas (per_vencimiento2)"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        If Not fControlCampo("com_formato_salida", "cfgcomunicacion", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                oCmd.CommandText = "ALTER TABLE cfgComunicacion ADD COLUMN com_formato_salida TEXT(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se actualizo la tabla cfgComunicacion. Se actualizo el campo campo com_formato_salida.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try

            ' These two steps run only in the pass that finds com_formato_salida missing. Each has
            ' its own Try, so the default and the drop are still attempted when the ADD above
            ' failed. On a database that also lacked com_formato_sap, that column was added
            ' earlier in this same run and is removed again here.
            Try
                oCmd.CommandText = "UPDATE cfgcomunicacion SET com_formato_salida = 'C'"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            ' On engines that do not support DROP COLUMN, the error is ignored and the old column
            ' stays.
            Try
                oCmd.CommandText = "ALTER TABLE cfgcomunicacion DROP COLUMN com_formato_sap"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

        End If

        If Not fControlCampo("acc_debug", "cfgAccesos", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' acc_debug is a BIT added without a backfill. On a cfgAccesos table created
                ' earlier in this run, the check finds it missing, so it is added then as well.
                oCmd.CommandText = "ALTER TABLE cfgAccesos ADD COLUMN acc_debug BIT"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se actualizo la tabla cfgAccesos. Se actualizo el campo campo acc_debug.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("rel_esLector", "registradores", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' rel_esLector is added without a backfill. fBuscarRegistrador and
                ' fBuscarRegistradorPorDES both read this column into EsLector. Here a failure
                ' shows a warning naming the column, though not the exception text.
                oCmd.CommandText = "ALTER TABLE registradores ADD COLUMN rel_esLector BIT"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se actualizo la tabla registradores. Se agrego el campo campo rel_esLector.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo rel_esLector en la tabla registradores.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If


        If Not fControlCampo("rel_ControlAsistencia", "Registradores", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' rel_ControlAsistencia follows the same pattern as rel_esLector: a BIT with no
                ' backfill, read by both registrador lookups into ControlAsistencia, and a warning
                ' dialog when the ALTER is rejected.
                oCmd.CommandText = "ALTER TABLE registradores ADD COLUMN rel_ControlAsistencia BIT"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se actualizo la tabla registradores. Se agrego el campo campo rel_ControlAsistencia.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo rel_ControlAsistencia en la tabla registradores.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If


        If Not fControlCampo("asis_cualquierEventoZK", "cfgAsistencia", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                oCmd.CommandText = "ALTER TABLE cfgAsistencia ADD COLUMN asis_cualquierEventoZK BIT"
                oCmd.ExecuteNonQuery()

                ' Existing rows get false instead of NULL.
                oCmd.CommandText = "UPDATE cfgAsistencia SET asis_cualquierEventoZK = false"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se actualizo la tabla cfgAsistencia. Se agrego el campo campo asis_cualquierEventoZK.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo asis_cualquierEventoZK en la tabla cfgAsistencia.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                MessageBox.Show(oCmd.CommandText)
            End Try
        End If


        If Not fControlTabla("Transacciones", fCNX) Then
            Try
                ' Transacciones stores fecha and hora as ten-character text next to three INTEGER
                ' columns. There is no key or counter, and the Catch ignores errors, so a failed
                ' CREATE leaves no trace on screen.
                oCmd.CommandText = "CREATE TABLE Transacciones (fecha CHAR(10), hora CHAR(10), Legajo INTEGER, idReloj INTEGER, idES INTEGER)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla Transacciones", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("permiso_accesos_visitas", "usuarios", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_accesos_visitas TEXT(1)"
                oCmd.ExecuteNonQuery()
                ' The concatenation produces the literal '0', so the TEXT(1) column holds the
                ' character 0, not a number.
                oCmd.CommandText = "UPDATE usuarios SET permiso_accesos_visitas = '" & 0 & "'"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se actualizo la tabla usuarios. Se agrego el campo campo permiso_accesos_visitas.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo permiso_accesos_visitas en la tabla usuarios.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                MessageBox.Show(oCmd.CommandText)
            End Try
        End If


        If fControlCampo("aud_antes", "auditoria", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' This block runs on every start while fControlCampo returns True for aud_antes,
                ' so the switch to MEMO is sent each time. Once the column is MEMO it stays MEMO.
                ' The change lifts the 250-character size from the CHAR(250) definition above.
                oCmd.CommandText = "ALTER TABLE auditoria ALTER COLUMN aud_antes MEMO"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If

        If fControlCampo("aud_despues", "auditoria", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                oCmd.CommandText = "ALTER TABLE auditoria ALTER COLUMN aud_despues MEMO"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("hReales", "rptfichainf", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE rptfichainf ADD COLUMN hReales LONG"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo hReales en la tabla rptfichainf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("hReales", "rptResHoInf", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE rptResHoInf ADD COLUMN hReales LONG"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo hReales en la tabla rptResHoInf.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If

        If Not fControlTabla("rptLstHorariosAsistencia", fCNX) Then
            Try

                ' Every column except id and idJornada is fixed-size text, so times, tolerances
                ' and amounts are stored as strings of at most the declared width. codigo starts
                ' as CHAR(13). A step near the end changes it to NVARCHAR(13) on Access and SQL
                ' Server only.
                oCmd.CommandText = "CREATE TABLE rptLstHorariosAsistencia (id LONG, codigo CHAR(13), descripcion CHAR(50), " _
                                & " tipo CHAR(12), calculo CHAR(7), TolE1 CHAR(2), TolS1 CHAR(2), TolE2 CHAR(2), TolS2 CHAR(2), Pausa_descontar CHAR(2), " _
                                & "idJornada LONG, Dias CHAR(15), e1 CHAR(5), s1 CHAR(5), e2 CHAR(5), s2 CHAR(5), exE CHAR(5),  exS CHAR(5), ext1 CHAR(6), ext2 CHAR(6), ext3 CHAR(6), " _
                                & "pausa_E CHAR (5), pausa_S CHAR(5), pausa_Tiempo CHAR(5), " _
                                & "concepto1 CHAR(6), cantidad1 CHAR(5), concepto2 CHAR(6), cantidad2 CHAR(5), concepto3 CHAR(6), cantidad3 CHAR(5), " _
                                & "entrada_tope CHAR(5))"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito la tabla rptLstHorariosAsistencia", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("rel_tipoAcceso", "registradores", fCNX) Then
            Try
                ' fBuscarRegistrador reads rel_tipoAcceso, rel_tiempoApertura and rel_modoTarjeta
                ' into the device object. The backfills in these blocks give existing devices a
                ' value in each column, but only in the pass that adds it.
                oCmd.CommandText = "ALTER TABLE registradores ADD COLUMN rel_tipoAcceso CHAR(1)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo rel_tipoAcceso en la tabla registradores.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Runs after the message. Existing devices get 'P' only in the pass that adds the
                ' column.
                oCmd.CommandText = "UPDATE registradores SET rel_tipoAcceso = 'P'"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo rel_tipoAcceso en la tabla registradores.Erorr: " & ex.Message, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If


        If Not fControlCampo("rel_tiempoApertura", "registradores", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE registradores ADD COLUMN rel_tiempoApertura INTEGER"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo rel_tiempoApertura en la tabla registadores.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Existing devices get 3 only in the pass that adds the column.
                oCmd.CommandText = "UPDATE registradores SET rel_tiempoApertura = 3"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo rel_tiempoApertura en la tabla registadores." & ex.Message, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If


        If fControlCampo("agrupacion1", "rptAccEventos", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' All three resizes share one Try. If the agrupacion1 statement fails, agrupacion2
                ' and agrupacion3 are not attempted in that run. The block runs on every start
                ' while agrupacion1 is found.
                oCmd.CommandText = "ALTER TABLE rptAccEventos ALTER COLUMN agrupacion1 TEXT(30)"
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "ALTER TABLE rptAccEventos ALTER COLUMN agrupacion2 TEXT(30)"
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "ALTER TABLE rptAccEventos ALTER COLUMN agrupacion3 TEXT(30)"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If


        If fControlCampo("hor_codigo", "horarios", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' hor_codigo is resized to 12 characters on every start while the column exists,
                ' and any error is ignored. fEsRotativo reads horarios by hor_descripcion, not by
                ' this column.
                oCmd.CommandText = "ALTER TABLE horarios ALTER COLUMN hor_codigo TEXT(12)"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If


        If Not fControlCampo("per_direccion", "personas", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' per_direccion, per_telefono and per_fechaNacimiento are added by separate steps,
                ' 40, 20 and 8 characters wide. None gets a backfill. On failure, the warning
                ' includes the command text that was sent.
                oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_direccion TEXT(40)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_direccion en la tabla personas.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_direccion en la tabla personas. CMD: " & oCmd.CommandText, "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

        If Not fControlCampo("per_telefono", "personas", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_telefono TEXT(20)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_telefono en la tabla personas.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_telefono en la tabla personas. CMD: " & oCmd.CommandText, "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

        If Not fControlCampo("per_fechaNacimiento", "personas", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_fechaNacimiento TEXT(8)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_fechaNacimiento en la tabla personas.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_fechaNacimiento en la tabla personas. CMD: " & oCmd.CommandText, "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If


        If Not fControlCampo("asis_horasFijas", "cfgAsistencia", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                oCmd.CommandText = "ALTER TABLE cfgAsistencia ADD COLUMN asis_horasFijas INTEGER"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo asis_horasFijas en la tabla cfgAsistencia.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                ' Existing rows get -9999 instead of NULL. The same value is written to the other
                ' horasFijas and entradaminima columns added below.
                oCmd.CommandText = "update cfgAsistencia set asis_horasFijas = -9999"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo asis_horasFijas en la tabla cfgAsistencia. CMD: " & oCmd.CommandText & ". Error: " & ex.Message, "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If


        If Not fControlCampo("per_horasFijas", "personas", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' Like asis_horasFijas, per_horasFijas and res_horasFijas are each filled with
                ' -9999 in the pass that adds them. Rows inserted afterwards get NULL unless the
                ' inserting code supplies a value.
                oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_horasFijas INTEGER"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_horasFijas en la tabla personas.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                oCmd.CommandText = "update personas set per_horasFijas = -9999"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_horasFijas en la tabla personas. CMD: " & oCmd.CommandText & ". Error: " & ex.Message, "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If


        If Not fControlCampo("res_horasFijas", "resultados", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                oCmd.CommandText = "ALTER TABLE resultados ADD COLUMN res_horasFijas INTEGER"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo res_horasFijas en la tabla resultados.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                oCmd.CommandText = "update resultados set res_horasFijas = -9999"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo res_horasFijas en la tabla resultados. CMD: " & oCmd.CommandText & ". Error: " & ex.Message, "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If


        If Not fControlCampo("diasDepuracion", "cfgGeneral", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' diasDepuracion is filled with 30 for existing cfgGeneral rows only in the pass
                ' that adds it. No default is declared, so rows inserted later depend on their
                ' inserting code.
                oCmd.CommandText = "ALTER TABLE cfgGeneral ADD COLUMN diasDepuracion INTEGER"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo diasDepuracion en la tabla cfgGeneral.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                oCmd.CommandText = "update cfgGeneral set diasDepuracion = 30"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo diasDepuracion en la tabla cfgGeneral. CMD: " & oCmd.CommandText & ". Error: " & ex.Message, "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If


        If Not fControlCampo("depurarLogs", "cfgGeneral", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' depurarLogs is added as a BIT and then set to false for every existing
                ' cfgGeneral row in the same Try. If that UPDATE fails, the dialog has already
                ' been shown, and the warning then shows the UPDATE text.
                oCmd.CommandText = "ALTER TABLE cfgGeneral ADD COLUMN depurarLogs BIT"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo depurarLogs en la tabla cfgGeneral.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                oCmd.CommandText = "update cfgGeneral set depurarLogs = false"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo depurarLogs en la tabla cfgGeneral. CMD: " & oCmd.CommandText & ". Error: " & ex.Message, "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

        If Not fControlCampo(ordFICHADA, "rptAccEventos", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                oCmd.CommandText = "ALTER TABLE rptAccEventos ADD COLUMN idFichada text(15)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo idFichada en la tabla rptAccEventos.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo idFichada en la tabla rptAccEventos. CMD: " & oCmd.CommandText & ". Error: " & ex.Message, "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

        If Not fControlCampo("DirBDAtt", "cfgGeneral", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                oCmd.CommandText = "ALTER TABLE cfgGeneral ADD COLUMN DirBDAtt text(200)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo idFichada en la tabla cfgGeneral.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' OleDb binds "?" placeholders by position, not by name, so the "@DirBDAtt" name
                ' passed below is not matched against the SQL text.
                oCmd.CommandText = "UPDATE cfggeneral SET DirBDAtt = ?"
                ' The path is built from the application directory at run time, so the stored
                ' value depends on where the program was installed when this column was added.
                oCmd.Parameters.AddWithValue("@DirBDAtt", My.Application.Info.DirectoryPath & "\Att2000.mdb")
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo idFichada en la tabla cfgGeneral. CMD: " & oCmd.CommandText & ". Error: " & ex.Message, "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                ' oCmd is reused for every later statement. A parameter left in its collection
                ' would be sent with the next commands, which have no placeholder.
                oCmd.Parameters.Clear()
            End Try
        End If


        If Not fControlCampo("SincronizarAtt", "cfgGeneral", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' SincronizarAtt follows the same order as depurarLogs: add, confirm with a
                ' dialog, then set every existing row to false.
                oCmd.CommandText = "ALTER TABLE cfgGeneral ADD COLUMN SincronizarAtt BIT"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo SincronizarAtt en la tabla cfgGeneral.", "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                oCmd.CommandText = "UPDATE cfggeneral SET sincronizaratt = false"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo SincronizarAtt en la tabla cfgGeneral. CMD: " & oCmd.CommandText & ". Error: " & ex.Message, "Control y actualizacion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If


        If Not fControlTabla("rptHsEntFic", fCNX) Then
            Try
                ' FechaHora is stored as 12-character text, and DifAnt and DifPU as five
                ' characters each. The three indexes for this table are created by separate steps
                ' that follow this block and run on every start, not only when the table is
                ' created.
                oCmd.CommandText = "CREATE TABLE rptHsEntFic (idPersona LONG, Legajo  TEXT(10), ApyNom TEXT(50), " _
                & "Agrupacion1 TEXT(30), Agrupacion2 TEXT(30), Agrupacion3 TEXT(30), " _
                & " Categoria TEXT(25), Fecha TEXT(10), Hora TEXT(5), FechaHora TEXT(12), " _
                & "DifAnt TEXT (5), DifPU TEXT (5))"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla rptHsEntFic", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Actualizacion de tablas: Creando tabla rptHsEntFic. Error: " & ex.Message)
            End Try
        End If
        ' Reset again. The check below uses Length > 1, so any fragment appended here triggers the
        ' message.
        sMsg = ""

        Try
            ' When rptHsEntFic is created in this run, these three indexes are created right after
            ' it. On every later start each CREATE INDEX fails as a duplicate, sMsg stays empty
            ' and no dialog appears.
            oCmd.CommandText = "CREATE INDEX legajo ON rptHsEntFic (legajo)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "Fecha, "
        Catch ex As Exception
        End Try
        Try
            oCmd.CommandText = "CREATE INDEX apynom ON rptHsEntFic (apynom)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "apynom, "
        Catch ex As Exception
        End Try
        Try
            oCmd.CommandText = "CREATE INDEX fechahora ON rptHsEntFic (fechahora)"
            oCmd.ExecuteNonQuery()
            sMsg = sMsg & "FechaHora"
        Catch ex As Exception
        End Try
        If sMsg.Length > 1 Then MessageBox.Show("Se crearon los indices " & sMsg & " en la tabla rptHsEntFic", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If fControlCampo("per_nombre_corto", "personas", fCNX) Then
            Try
                If (fCNX.State = ConnectionState.Closed) Then
                    fCNX.Open()
                End If
                ' per_nombre_corto is resized to 50 characters in Jet syntax on every start while
                ' the column exists, with errors ignored. A later step repeats the resize with
                ' syntax chosen for each engine.
                oCmd.CommandText = "ALTER TABLE personas ALTER COLUMN per_nombre_corto TEXT(50)"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If

        If Not fControlCampo("per_clave_reloj", "personas", fCNX) Then
            Try
                ' If per_clave_reloj already exists, for example as the CHAR(15) column from the
                ' earlier step, this check finds it. The TEXT(8) definition and the '0' backfill
                ' are then both skipped.
                oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_clave_reloj TEXT(8)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_clave_reloj en la tabla personas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE personas SET per_clave_reloj = '0'"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_clave  _reloj en la tabla personas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("per_mail", "personas", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_mail TEXT(80)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_mail en la tabla personas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Existing personas rows get an empty string in per_mail instead of NULL. Rows
                ' inserted later without a value still get NULL, so code reading this column may
                ' see both.
                oCmd.CommandText = "UPDATE personas SET per_mail = ''"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_mail en la tabla personas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("acc_mail_visitado", "cfgAccesos", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE cfgAccesos ADD COLUMN acc_mail_visitado BIT"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo acc_mail_visitado en la tabla cfgAccesos", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE cfgAccesos SET acc_mail_visitado = false"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo acc_mail_visitado en la tabla cfgAccesos. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("acc_imprimir_credencial_visita", "cfgAccesos", fCNX) Then
            Try
                oCmd.CommandText = "ALTER TABLE cfgAccesos ADD COLUMN acc_imprimir_credencial_visita BIT"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo acc_imprimir_credencial_visita en la tabla cfgAccesos", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE cfgAccesos SET acc_imprimir_credencial_visita = false"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo acc_imprimir_credencial_visita en la tabla cfgAccesos. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlTabla("rel_persona_registradores", fCNX) Then
            Try
                ' rel_persona_registradores has two LONG columns and no key. As with
                ' Rel_Acceso_Registradores, the database accepts the same pair more than once.
                oCmd.CommandText = "CREATE TABLE rel_persona_registradores (idPersona LONG, idReloj LONG)"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla rel_persona_registradores", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se puedo agregar la tabla rel_persona_registradores. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlTabla("rptEstadistica", fCNX) Then
            Try
                ' porcentaje is a LONG, so any percentage stored there is a whole number. valor is
                ' an INTEGER, and justificacion holds one character.
                oCmd.CommandText = "CREATE TABLE rptEstadistica (concepto TEXT(30), valor INTEGER, porcentaje LONG, justificacion TEXT(1));"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego con exito la tabla rptEstadistica", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As System.Exception
            End Try
        End If

        Try
            ' This statement has no engine branch and runs on every start. Where the engine
            ' accepts it, per_numero becomes DOUBLE. Where it rejects the type name or the column,
            ' the error is ignored and per_numero keeps its previous type.
            oCmd.CommandText = "ALTER TABLE personas ALTER COLUMN per_numero DOUBLE"
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        If Not fControlCampo("per_pin_pendrive", "personas", fCNX) Then
            Try
                ' Access needs ADD COLUMN; SQL Server takes ADD without COLUMN, and PostgreSQL
                ' accepts it. From here on, statements branch on oSistemaCFG.tipoBD, while the
                ' steps above use only Jet syntax and types.
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_pin_pendrive INTEGER"
                Else
                    oCmd.CommandText = "ALTER TABLE personas ADD per_pin_pendrive INTEGER"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_pin_pendrive en la tabla personas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE personas SET per_pin_pendrive = null"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_pin_pendrive en la tabla personas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("hue_tamano", "huellas", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' hue_tamano uses the same two-way branch as per_pin_pendrive. Access gets ADD
                    ' COLUMN, and every other tipoBD value gets plain ADD. The UPDATE to null runs
                    ' only when the ADD succeeded, because both share the Try.
                    oCmd.CommandText = "ALTER TABLE huellas ADD COLUMN hue_tamano INTEGER"
                Else
                    oCmd.CommandText = "ALTER TABLE huellas ADD hue_tamano INTEGER"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo hue_tamano en la tabla huellas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE huellas SET hue_tamano = null"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo hue_tamano en la tabla huellas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        Try
            ' PostgreSQL is left out, so on that engine codigo keeps the type it was created with.
            If oSistemaCFG.tipoBD = bdACC Or oSistemaCFG.tipoBD = bdSQL Then
                oCmd.CommandText = "ALTER TABLE rptLstHorariosAsistencia ALTER COLUMN codigo NVARCHAR(13)"
                oCmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show("error alter codigo rptLstHorariosAsistencia. Error " & ex.Message)
        End Try

        If Not fControlCampo("per_tmpFace", "personas", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_tmpFace MEMO"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    ' per_tmpFace uses each engine's large-text type: MEMO on Access, NTEXT on SQL
                    ' Server, TEXT on PostgreSQL. per_lenFace, added next, is an INTEGER on all
                    ' three.
                    oCmd.CommandText = "ALTER TABLE personas ADD per_tmpFace NTEXT"
                ElseIf oSistemaCFG.tipoBD = bdPG Then
                    oCmd.CommandText = "ALTER TABLE personas ADD per_tmpFace TEXT"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_tmpFace en la tabla personas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE personas SET per_tmpFace = null"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_tmpFace en la tabla personas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("per_lenFace", "personas", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_lenFace INTEGER"
                Else
                    oCmd.CommandText = "ALTER TABLE personas ADD per_lenFace INTEGER"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_lenFace en la tabla personas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE personas SET per_lenFace = null"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_lenFace en la tabla personas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlTabla("cfgSincroPersonas", oCNX) Then
            Try
                ' Each statement here is one string literal spread over several source lines. The
                ' line breaks become part of the SQL text, and the engines read them as
                ' whitespace. The three versions differ only in type names: TEXT against nvarchar
                ' or varchar, and LONG against BIGINT for idEstacion.
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "CREATE TABLE cfgSincroPersonas  (sincro_automatica TEXT(1), Desde INT, Hasta INT, 
                                   Archivo TEXT(255), UltimaSincroFecha TEXT(10), UltimaSincroHora INT, 
                                   UltimaSincroTipo TEXT(1), idEstacion LONG, frecuenciaTipo INT, frecuenciaCantidad INT,
                                   defaultAsistencia TEXT(1), defaultAccesos TEXT(1))"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "CREATE TABLE cfgSincroPersonas  (sincro_automatica nvarchar(1), Desde INT, 
                                        Hasta INT, Archivo nvarchar(255), UltimaSincroFecha nvarchar(10), 
                                        UltimaSincroHora INT, UltimaSincroTipo nvarchar(1), idEstacion BIGINT,
                                        frecuenciaTipo INT, frecuenciaCantidad INT, defaultAsistencia NVARCHAR(1),
                                        defaultAccesos NVARCHAR(1))"
                ElseIf oSistemaCFG.tipoBD = bdPG Then
                    oCmd.CommandText = "CREATE TABLE cfgSincroPersonas  (sincro_automatica varchar(1), Desde INT, 
                                        Hasta INT, Archivo varchar(255), UltimaSincroFecha varchar(10), 
                                        UltimaSincroHora INT, UltimaSincroTipo varchar(1), idEstacion BIGINT,
                                        frecuenciaTipo INT, frecuenciaCantidad INT, defaultAsistencia VARCHAR(1),
                                        defaultAccesos VARCHAR(1))"
                End If
                oCmd.ExecuteNonQuery()

                ' The single seed row is inserted in the same Try as CREATE TABLE, and only in the
                ' pass that creates it. If the insert fails, the table stays empty and is never
                ' seeded by a later start.
                oCmd.CommandText = "INSERT INTO cfgSincroPersonas (sincro_automatica, desde, hasta, ultimaSincroFecha,
                                            archivo, ultimaSincroHora, ultimaSincroTipo, idEstacion, frecuenciaTipo, 
                                            frecuenciaCantidad, defaultAsistencia, defaultAccesos) values ('N',360,1360,'20100101',
                                            'c:\cronos\cronosxxi\sincro\personas.txt',360,'M',1,1,1,'N','N')"
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla cfgSincroPersonas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo crear la tabla cfgSincroPersonas. Error: " & ex.Message, "Rutina fControlBD", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("permiso_sincro", "usuarios", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' Access gets TEXT(1) and SQL Server nvarchar(1). Any other tipoBD value falls
                    ' to the varchar(1) branch. The backfill that follows gives every existing
                    ' user the value '1' in permiso_sincro.
                    oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_sincro TEXT(1)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_sincro nvarchar(1)"
                Else
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_sincro varchar(1)"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo permiso_sincro en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' The concatenation produces '1' as a text value for the one-character column.
                oCmd.CommandText = "UPDATE usuarios SET permiso_sincro = '" & 1 & "'"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo permiso_sincro en la tabla usuarios. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("acc_perfilVisitas", "cfgAccesos", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' The SQL Server and other branches send the same BIGINT statement. The
                    ' backfill sets -1 for every existing cfgAccesos row, and that is zero rows
                    ' when the table was created empty earlier in this run.
                    oCmd.CommandText = "ALTER TABLE cfgAccesos ADD COLUMN acc_perfilVisitas LONG"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE cfgAccesos ADD acc_perfilVisitas BIGINT"
                Else
                    oCmd.CommandText = "ALTER TABLE cfgAccesos ADD acc_perfilVisitas BIGINT"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo acc_perfilVisitas en la tabla cfgAccesos", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE cfgAccesos SET acc_perfilVisitas = -1"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo acc_perfilVistas en la tabla cfgAccesos. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' The exact-string comparison skips this step only when the connection string matches
        ' character for character: same provider, same application-directory path and the trailing
        ' semicolon. Any other formatting of the same file does not match, and the column is added
        ' there as well.
        If fCNX.ConnectionString <> "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\reportes.mdb;" AndAlso Not fControlCampo("rel_modoTarjeta", "registradores", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE registradores ADD COLUMN rel_modoTarjeta TEXT(1)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE registradores ADD rel_modoTarjeta nvarchar(1)"
                Else
                    oCmd.CommandText = "ALTER TABLE registradores ADD rel_modoTarjeta varchar(1)"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo rel_modoTarjeta en la tabla registradores", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Rows whose rel_modelo is NULL match neither UPDATE, because comparisons with
                ' NULL are false in both WHERE clauses, so their rel_modoTarjeta stays NULL.
                oCmd.CommandText = "UPDATE registradores SET rel_modoTarjeta = '5' where not rel_modelo = '6'"
                oCmd.ExecuteNonQuery()

                ' Example: a device whose rel_modelo is '6' gets '0' from this UPDATE, and one
                ' whose rel_modelo is '2' got '5' from the previous one. Apart from NULL, the two
                ' WHERE clauses cover every row exactly once.
                oCmd.CommandText = "UPDATE registradores SET rel_modoTarjeta = '0' where rel_modelo = '6'"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo rel_modoTarjeta en la tabla registradores. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If fCNX.ConnectionString <> "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\reportes.mdb;" AndAlso Not fControlCampo("per_cuil", "personas", fCNX) Then
            ' This uses the same connection-string comparison as the rel_modoTarjeta step.
            ' per_cuil is therefore also skipped for that one exact connection string and added
            ' for every other connection where it is missing.
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_cuil TEXT(20)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE personas ADD per_cuil nvarchar(20)"
                Else
                    oCmd.CommandText = "ALTER TABLE personas ADD per_cuil varchar(20)"
                End If

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_cuil en la tabla personas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_cuil en la tabla personas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("cuil", "rptEntSaInf", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' The cuil columns added to rptEntSaInf and rptFichaInf are 20 characters
                    ' wide, the same as per_cuil. None of them gets a backfill.
                    oCmd.CommandText = "ALTER TABLE rptEntSaInf ADD COLUMN cuil TEXT(20)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE rptEntSaInf ADD cuil nvarchar(20)"
                Else
                    oCmd.CommandText = "ALTER TABLE rptEntSaInf ADD cuil varchar(20)"
                End If

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo cuil en la tabla rptEntSaInf", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo cuil en la tabla rptEntSaInf. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If


        If Not fControlCampo("cuil", "rptFichaInf", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE rptFichaInf ADD COLUMN cuil TEXT(20)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE rptFichaInf ADD cuil nvarchar(20)"
                Else
                    oCmd.CommandText = "ALTER TABLE rptFichaInf ADD cuil varchar(20)"
                End If

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo cuil en la tabla rptFichaInf", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo cuil en la tabla rptFichaInf. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If fControlCampo("com_cerrarAutomatico", "cfgComunicacion", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' All three branches send the same DROP COLUMN text. The block runs only while
                    ' fControlCampo returns True for the column. After one successful drop, later
                    ' starts skip it. A failed drop shows an error on every start until the column
                    ' is gone.
                    oCmd.CommandText = "ALTER TABLE cfgComunicacion DROP COLUMN com_cerrarAutomatico"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE cfgComunicacion DROP COLUMN com_cerrarAutomatico"
                Else
                    oCmd.CommandText = "ALTER TABLE cfgComunicacion DROP COLUMN com_cerrarAutomatico"
                End If

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se elimino el campo com_cerrarAutomatico en la tabla cfgComunicacion", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo eliminar el campo com_cerrarAutomatico en la tabla cfgComunicacion. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("rel_numeroSerie", "registradores", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' fBuscarRegistrador turns a NULL rel_numeroSerie into an empty string.
                    ' Devices that predate this column therefore read back with an empty
                    ' numeroSerie instead of raising an error in that lookup.
                    oCmd.CommandText = "ALTER TABLE registradores ADD COLUMN rel_numeroSerie TEXT(40)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE registradores ADD rel_numeroSerie nvarchar(40)"
                Else
                    oCmd.CommandText = "ALTER TABLE registradores ADD rel_numeroSerie varchar(40)"
                End If

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo rel_numeroSerie en la tabla registradores", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo rel_numeroSerie en la tabla registradores. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If


        If Not fControlCampo("jor_entradaminima", "jornadas_flexibles", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' jor_entradaminima, res_entradaminima and hor_horasFijas are INT columns on
                    ' all engines, so only ADD COLUMN against ADD differs between the branches.
                    ' Each is filled with -9999 in the pass that adds it.
                    oCmd.CommandText = "ALTER TABLE jornadas_flexibles ADD COLUMN jor_entradaminima INT"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE jornadas_flexibles ADD jor_entradaminima INT"
                Else
                    oCmd.CommandText = "ALTER TABLE jornadas_flexibles ADD jor_entradaminima INT"
                End If

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo jor_entradaminima en la tabla jornadas_flexibles", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                oCmd.CommandText = "UPDATE jornadas_flexibles SET jor_entradaminima = -9999"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo jor_entradaminima en la tabla jornadas_flexibles. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If


        If Not fControlCampo("res_entradaminima", "resultados", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE resultados ADD COLUMN res_entradaminima INT"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE resultados ADD res_entradaminima INT"
                Else
                    oCmd.CommandText = "ALTER TABLE resultados ADD res_entradaminima INT"
                End If

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo res_entradaminima en la tabla resultados", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                oCmd.CommandText = "UPDATE resultados SET res_entradaminima = -9999"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo res_entradaminima en la tabla resultados. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("hor_horasFijas", "horarios", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE horarios ADD COLUMN hor_horasFijas INT"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE horarios ADD hor_horasFijas INT"
                Else
                    oCmd.CommandText = "ALTER TABLE horarios ADD hor_horasFijas INT"
                End If

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo hor_horasFijas en la tabla horarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                oCmd.CommandText = "UPDATE horarios SET hor_horasFijas = -9999"
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo hor_horasFijas en la tabla horarios. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("permiso_auditoria", "usuarios", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' In these permission blocks the UPDATE to '1' runs before the dialog. The
                    ' confirmation therefore means both the new column and the value for every
                    ' existing user were stored. If the UPDATE fails, the error dialog shows
                    ' instead.
                    oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_auditoria TEXT(1)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_auditoria nvarchar(1)"
                Else
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_auditoria varchar(1)"
                End If

                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "UPDATE usuarios SET permiso_auditoria = '1'"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego el campo permiso_auditoria en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo permiso_auditoria en la tabla usuarios. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If


        If Not fControlCampo("permiso_accesos_visitas_manual", "usuarios", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_accesos_visitas_manual TEXT(1)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_accesos_visitas_manual nvarchar(1)"
                Else
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_accesos_visitas_manual varchar(1)"
                End If

                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "UPDATE usuarios SET permiso_accesos_visitas_manual = '1'"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego el campo permiso_accesos_visitas_manual en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo permiso_accesos_visitas_manual en la tabla usuarios. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("permiso_accesos_reportes", "usuarios", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_accesos_reportes TEXT(1)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_accesos_reportes nvarchar(1)"
                Else
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_accesos_reportes varchar(1)"
                End If

                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "UPDATE usuarios SET permiso_accesos_reportes = '1'"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego el campo permiso_accesos_reportes en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo permiso_accesos_reportes en la tabla usuarios. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("permiso_personas_listado", "usuarios", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_personas_listado TEXT(1)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_personas_listado nvarchar(1)"
                Else
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_personas_listado varchar(1)"
                End If

                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "UPDATE usuarios SET permiso_personas_listado = '1'"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego el campo permiso_personas_listado en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo permiso_personas_listado en la tabla usuarios. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("permiso_asistencia_reportes", "usuarios", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_asistencia_reportes TEXT(1)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_asistencia_reportes nvarchar(1)"
                Else
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_asistencia_reportes varchar(1)"
                End If

                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "UPDATE usuarios SET permiso_asistencia_reportes = '1'"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego el campo permiso_asistencia_reportes en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo permiso_asistencia_reportesx en la tabla usuarios. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("permiso_sistema_cfg", "usuarios", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_sistema_cfg TEXT(1)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_sistema_cfg nvarchar(1)"
                Else
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_sistema_cfg varchar(1)"
                End If

                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "UPDATE usuarios SET permiso_sistema_cfg = '1'"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego el campo permiso_sistema_cfg en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo permiso_sistema_cfg en la tabla usuarios. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If


        If Not fControlCampo("permiso_accesos_operaciones", "usuarios", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_accesos_operaciones TEXT(1)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_accesos_operaciones nvarchar(1)"
                Else
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_accesos_operaciones varchar(1)"
                End If

                oCmd.ExecuteNonQuery()

                oCmd.CommandText = "UPDATE usuarios SET permiso_accesos_operaciones = '1'"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego el campo permiso_accesos_operaciones en la tabla usuarios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo permiso_accesos_operaciones en la tabla usuarios. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If fControlCampo("dirFotos", "cfgGeneral", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' All three branches send the same DROP COLUMN text. The block runs only while
                    ' fControlCampo returns True for dirFotos, so after a successful drop later
                    ' starts skip it.
                    oCmd.CommandText = "ALTER TABLE cfgGeneral DROP COLUMN dirFotos"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE cfgGeneral DROP COLUMN dirFotos"
                Else
                    oCmd.CommandText = "ALTER TABLE cfgGeneral DROP COLUMN dirFotos"
                End If

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se elimino el campo dirFotos en la tabla cfgGeneral", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo eliminar el campo dirFotos en la tabla cfgGeneral. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' This widening runs only while nov_dias is still missing. The step just below adds
        ' nov_dias, so this block runs in at most one successful pass. Moving it after that step
        ' would make it never run.
        If fControlCampo("per_nombre_corto", "personas", fCNX) And Not fControlCampo("nov_dias", "novedades", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE personas ALTER COLUMN per_nombre_corto TEXT(50)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE personas ALTER COLUMN per_nombre_corto nvarchar(50)"
                Else
                    oCmd.CommandText = "ALTER TABLE personas ALTER COLUMN per_nombre_corto TYPE varchar(50)"
                End If

                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se actualizo el campo per_nombre_corto en la tabla personas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo actualizo el campo per_nombre_corto en la tabla personas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("nov_dias", "novedades", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE novedades ADD COLUMN nov_dias TEXT(14)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE novedades ADD nov_dias nvarchar(14)"
                Else
                    oCmd.CommandText = "ALTER TABLE novedades ADD nov_dias varchar(14)"
                End If

                oCmd.ExecuteNonQuery()
                ' Every existing row gets the same seven-character value, which fits in the
                ' 14-character column.
                oCmd.CommandText = "UPDATE novedades SET nov_dias = '1111111'"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego el campo nov_dias en la tabla novedades", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo nov_dias en la tabla novedades. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If fControlCampo("observaciones", "rptentsainf", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' PostgreSQL needs the TYPE keyword in ALTER COLUMN, while SQL Server and Jet
                    ' take the new type directly after the column name. That is why this resize is
                    ' written three ways.
                    oCmd.CommandText = "ALTER TABLE rptentsainf ALTER COLUMN observaciones TEXT(50)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE rptentsainf ALTER COLUMN observaciones nvarchar(50)"
                Else
                    oCmd.CommandText = "ALTER TABLE rptentsainf ALTER COLUMN observaciones TYPE varchar(50)"
                End If
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                ' If the dialect-specific statement fails, the Jet syntax is tried as a fallback.
                ' A second failure is ignored.
                Try
                    oCmd.CommandText = "ALTER TABLE rptentsainf ALTER COLUMN observaciones TEXT(50)"
                    oCmd.ExecuteNonQuery()
                Catch ex2 As Exception
                End Try
            End Try
        End If

        If Not fControlTabla("reportesPlantillas", oCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' The Access version has idPlantilla as a COUNTER with no key. plantilla is 25
                    ' characters on Access and SQL Server, but varchar(50) in the PostgreSQL
                    ' version.
                    oCmd.CommandText = "CREATE TABLE reportesPlantillas (idPlantilla COUNTER, plantilla TEXT(25), tipoReporte TEXT(35), 
                                        Apellido TEXT(20), Nombre TEXT (20), Categoria TEXT(20), Agrupacion1 TEXT(30),
                                        Persona LONG, Agrupacion2 TEXT(30), Agrupacion3 TEXT(30), agrupadopor TEXT(15),
                                        orden TEXT(20), totalParcial TEXT(1), faltaJustificar TEXT(1), 
                                        expoArchivo TEXT(1), expoPantalla TEXT(1), archivoExpo TEXT(250), 
                                        formatoExpo TEXT (25), tipoExpo TEXT(20), agruparExpo TEXT(1),
                                        saltoPagina TEXT(1), hojaLetter TEXT(1), formatoSimple TEXT(1),
                                        FormatoAsisPro TEXT(1), TipoPersona  TEXT(1), TipoEvento TEXT(20),
                                        Visitado LONG, EmpresaVisita  TEXT(50), Registrador LONG, 
                                        FormatoHoras TEXT (15), FichaInfNoc TEXT(1), FichaInfPausas TEXT(1),
                                        ResHoInfReducido TEXT(1), ResHoInfHelio TEXT(1), justificacion LONG, 
                                        anormalidad TEXT (30), personasConFichadas TEXT(1), personasConHorario TEXT(1) )"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    ' SQL Server and PostgreSQL get a numbered primary key. The Access version
                    ' only has a COUNTER column with no key constraint.
                    oCmd.CommandText = "CREATE TABLE reportesPlantillas (idPlantilla BIGINT IDENTITY(1,1), plantilla nvarchar(25), tipoReporte nvarchar(35), 
                                        Apellido nvarchar(20), Nombre nvarchar (20), Categoria nvarchar(20), Agrupacion1 nvarchar(30),
                                        Persona BIGINT, Agrupacion2 nvarchar(30), Agrupacion3 nvarchar(30), agrupadopor nvarchar(15),
                                        orden nvarchar(20), totalParcial nvarchar(1), faltaJustificar nvarchar(1), 
                                        expoArchivo nvarchar(1), expoPantalla nvarchar(1), archivoExpo nvarchar(250), 
                                        formatoExpo nvarchar (25), tipoExpo nvarchar(20), agruparExpo nvarchar(1),
                                        saltoPagina nvarchar(1), hojaLetter nvarchar(1), formatoSimple nvarchar(1),
                                        FormatoAsisPro nvarchar(1), TipoPersona  nvarchar(1), TipoEvento nvarchar(20),
                                        Visitado BIGINT, EmpresaVisita  nvarchar(50), Registrador BIGINT, 
                                        FormatoHoras nvarchar (15), FichaInfNoc nvarchar(1), FichaInfPausas nvarchar(1),
                                        ResHoInfReducido nvarchar(1), ResHoInfHelio nvarchar(1), justificacion BIGINT, 
                                        anormalidad nvarchar(30), personasConFichadas nvarchar(1), personasConHorario nvarchar(1),
                                        CONSTRAINT plantilla_pk PRIMARY KEY (idPlantilla) )"
                ElseIf oSistemaCFG.tipoBD = bdPG Then
                    ' The sequence must exist before the CREATE TABLE whose default calls nextval
                    ' on it. The unquoted name inside nextval is folded to lower case, so
                    ' 'SEC_PLANTILLAS' resolves to sec_plantillas.
                    oCmd.CommandText = "CREATE SEQUENCE sec_plantillas"
                    ' CREATE SEQUENCE and CREATE TABLE share one Try. If the sequence is created
                    ' but the table is not, the next start finds the table missing again. The
                    ' sequence statement then fails because the sequence already exists, and the
                    ' Catch shows that error with the command text.
                    oCmd.ExecuteNonQuery()
                    oCmd.CommandText = "CREATE TABLE reportesPlantillas (idPlantilla BIGINT NOT NULL DEFAULT nextval('SEC_PLANTILLAS'),
                                        plantilla varchar(50), tipoReporte varchar(35), 
                                        Apellido varchar(20), Nombre varchar (20), Categoria varchar(20), Agrupacion1 varchar(30),
                                        Persona BIGINT, agrupacion2 varchar(30), Agrupacion3 varchar(30), agrupadopor varchar(15),
                                        orden varchar(20), totalParcial varchar(1), faltaJustificar varchar(1), 
                                        expoArchivo varchar(1), expoPantalla varchar(1), archivoExpo varchar(250), 
                                        formatoExpo varchar (25), tipoExpo varchar(20), agruparExpo varchar(1),
                                        saltoPagina varchar(1), hojaLetter varchar(1), formatoSimple varchar(1),
                                        FormatoAsisPro varchar(1), TipoPersona  varchar(1), TipoEvento varchar(20),
                                        Visitado BIGINT, EmpresaVisita  varchar(50), Registrador BIGINT, 
                                        FormatoHoras varchar (15), FichaInfNoc varchar(1), FichaInfPausas varchar(1),
                                        ResHoInfReducido varchar(1), ResHoInfHelio varchar(1), justificacion BIGINT, 
                                        anormalidad varchar(30), personasConFichadas varchar(1), personasConHorario varchar(1),
                                        CONSTRAINT plantilla_pk PRIMARY KEY (idPlantilla))"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla reportesPlantillas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo crear la tabla reportesPlantillas. Error: " & ex.Message & ". CMD: " & oCmd.CommandText, "Rutina fControlBD", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlTabla("reportesEnvios", oCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' The weekday flags are BIT on Access and SQL Server and boolean on
                    ' PostgreSQL. ultimoEnvio is eight characters and mail 30 characters on all
                    ' three engines. diaEnvio, diasDesde, diasHasta and horaEnvio are INT.
                    oCmd.CommandText = "CREATE TABLE reportesEnvios (idEnvio COUNTER, descripcion TEXT(25), 
                                        idPlantilla LONG, mesAnterior BIT, diaEnvio INT,  lunes BIT,
                                        martes BIT, miercoles BIT, jueves BIT, viernes BIT, 
                                        sabado BIT, domingo BIT, diasDesde INT, diasHasta INT, horaEnvio INT,
                                        ultimoEnvio TEXT (8), mail TEXT (30) )"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "CREATE TABLE reportesEnvios ( idEnvio BIGINT IDENTITY(1,1), descripcion nvarchar(25),
                                        idPlantilla BIGINT, mesAnterior BIT, diaEnvio INT, lunes BIT,  
                                        martes BIT, miercoles BIT, jueves BIT, viernes BIT,
                                        sabado BIT, domingo BIT, diasDesde INT, diasHasta INT, horaEnvio INT,
                                        ultimoEnvio nvarchar(8), mail NVARCHAR (30),
                                        CONSTRAINT envios_pk PRIMARY KEY (idEnvio) )"
                ElseIf oSistemaCFG.tipoBD = bdPG Then
                    ' Same ordering as for reportesPlantillas: the sequence is created before the
                    ' table that uses it as the idEnvio default.
                    oCmd.CommandText = "CREATE SEQUENCE sec_envios"
                    oCmd.ExecuteNonQuery()
                    oCmd.CommandText = "CREATE TABLE reportesEnvios (idEnvio BIGINT NOT NULL DEFAULT nextval('SEC_ENVIOS'),
                                        descripcion varchar(25), idPlantilla BIGINT, mesAnterior boolean, diaEnvio INT, 
                                        lunes boolean, martes boolean, miercoles boolean, jueves boolean,
                                        viernes boolean, sabado boolean, domingo boolean, diasDesde INT, diasHasta INT,
                                        horaEnvio INT, ultimoEnvio varchar(8), mail VARCHAR (30),
                                        CONSTRAINT envios_pk PRIMARY KEY (idEnvio))"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla reportesEnvios", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo crear la tabla reportesEnvios. Error: " & ex.Message & ". CMD: " & oCmd.CommandText, "Rutina fControlBD", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("acc_SMTP_ssl", "cfgAccesos", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE cfgAccesos ADD COLUMN acc_SMTP_ssl BIT"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE cfgAccesos ADD acc_SMTP_ssl BIT"
                Else
                    oCmd.CommandText = "ALTER TABLE cfgAccesos ADD acc_SMTP_ssl boolean"
                End If
                oCmd.ExecuteNonQuery()

                ' SQL Server converts the string 'True' to 1 for a BIT column. Access and
                ' PostgreSQL take the bare true literal.
                If oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "UPDATE cfgAccesos SET acc_SMTP_ssl = 'True'"
                Else
                    oCmd.CommandText = "UPDATE cfgAccesos SET acc_SMTP_ssl = true"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo acc_SMTP_ssl en la tabla cfgAccesos", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo acc_SMTP_ssl en la tabla cfgAccesos. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("permiso_envioReportes", "usuarios", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdPG Then
                    ' Here the branch order differs from the blocks above. PostgreSQL is tested
                    ' first and gets ADD COLUMN with varchar, SQL Server gets ADD with nvarchar,
                    ' and Access plus any other tipoBD value fall to the Jet TEXT(1) form.
                    oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_envioReportes varchar(1)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE usuarios ADD permiso_envioReportes nvarchar(1)"
                Else
                    oCmd.CommandText = "ALTER TABLE usuarios ADD COLUMN permiso_envioReportes TEXT(1)"
                End If
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE usuarios SET permiso_envioReportes = '1'"
                oCmd.ExecuteNonQuery()

                MessageBox.Show("Se agrego el campo permiso_envioReportes en la tabla usuarios.", "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo permiso_envioReportes en la tabla usuarios. Detalle: " & ex.Message, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

        If fControlCampo("per_tarjeta", "personas", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdPG Then
                    ' DOUBLE PRECISION, FLOAT and Double each declare an eight-byte floating-point
                    ' column on their engine. This block runs on every start while per_tarjeta is
                    ' found, so on PostgreSQL and Access the same type is declared again each
                    ' time.
                    oCmd.CommandText = "ALTER TABLE personas ALTER COLUMN per_tarjeta TYPE DOUBLE PRECISION"
                    oCmd.ExecuteNonQuery()
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    ' SQL Server rejects ALTER COLUMN on a column an index depends on, so
                    ' IDX_PERSONAS_3 is dropped first and recreated after the type change. If the
                    ' drop fails, the whole SQL Server branch stops there. This block runs on
                    ' every start while per_tarjeta exists.
                    oCmd.CommandText = "DROP INDEX IDX_PERSONAS_3 ON personas"
                    oCmd.ExecuteNonQuery()
                    oCmd.CommandText = "ALTER TABLE personas ALTER COLUMN per_tarjeta FLOAT"
                    oCmd.ExecuteNonQuery()

                    ' Recreated with the same name after the column changes type, so later runs
                    ' can find and drop it again.
                    oCmd.CommandText = "CREATE INDEX IDX_PERSONAS_3 on personas (per_tarjeta)"
                    oCmd.ExecuteNonQuery()
                Else
                    ' The Else branch covers Access and any tipoBD value other than PostgreSQL and
                    ' SQL Server. All errors in this block are ignored.
                    oCmd.CommandText = "ALTER TABLE personas ALTER COLUMN per_tarjeta Double"
                    oCmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
            End Try
        End If


        If Not fControlTabla("HuellasFPVL", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' HuellasFPVL and HuellasFC repeat the Huellas layout of idPersona, hue_dedo
                    ' and hue_tmp. The type names are mapped per engine, and no key is declared on
                    ' any of the three tables.
                    oCmd.CommandText = "CREATE TABLE HuellasFPVL (idPersona LONG, hue_dedo CHAR(1), hue_tmp MEMO ) ;"
                ElseIf oSistemaCFG.tipoBD = bdPG Then
                    ' On PostgreSQL the template column is capped at 4000 characters, unlike MEMO
                    ' on Access and NTEXT on SQL Server.
                    oCmd.CommandText = "CREATE TABLE HuellasFPVL (idPersona BIGINT, hue_dedo VARCHAR(1), hue_tmp VARCHAR(4000) ) ;"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "CREATE TABLE HuellasFPVL (idPersona BIGINT, hue_dedo NVARCHAR(1), hue_tmp NTEXT ) ;"
                End If

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla HuellasFPVL", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Problemas al crear la tabla HuellasFPVL. Error: " & ex.Message, "Rutian Control de tablas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlTabla("HuellasFC", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "CREATE TABLE HuellasFC (idPersona LONG, hue_dedo CHAR(1), hue_tmp MEMO ) ;"
                ElseIf oSistemaCFG.tipoBD = bdPG Then
                    ' Same 4000-character cap on PostgreSQL as for HuellasFPVL.
                    oCmd.CommandText = "CREATE TABLE HuellasFC (idPersona BIGINT, hue_dedo VARCHAR(1), hue_tmp VARCHAR(4000) ) ;"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "CREATE TABLE HuellasFC (idPersona BIGINT, hue_dedo NVARCHAR(1), hue_tmp NTEXT ) ;"
                End If

                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla HuellasFC", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Problemas al crear la tabla HuellasFC. Error: " & ex.Message, "Rutian Control de tablas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("per_tmpFace_vl", "personas", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' per_tmpFace_vl and per_tmpFace_fc repeat the per_tmpFace mapping of MEMO,
                    ' NTEXT and TEXT. per_lenFace_vl and per_lenFace_fc repeat per_lenFace as
                    ' INTEGER, each in its own step with its own error dialog.
                    oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_tmpFace_vl MEMO"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE personas ADD per_tmpFace_vl NTEXT"
                ElseIf oSistemaCFG.tipoBD = bdPG Then
                    oCmd.CommandText = "ALTER TABLE personas ADD per_tmpFace_vl TEXT"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_tmpFace_vl en la tabla personas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE personas SET per_tmpFace_vl = null"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_tmpFace_vl en la tabla personas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("per_lenFace_vl", "personas", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_lenFace_vl INTEGER"
                Else
                    oCmd.CommandText = "ALTER TABLE personas ADD per_lenFace_vl INTEGER"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_lenFace_vl en la tabla personas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE personas SET per_lenFace_vl = null"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_lenFace_vl en la tabla personas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("per_tmpFace_fc", "personas", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_tmpFace_fc MEMO"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE personas ADD per_tmpFace_fc NTEXT"
                ElseIf oSistemaCFG.tipoBD = bdPG Then
                    oCmd.CommandText = "ALTER TABLE personas ADD per_tmpFace_fc TEXT"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_tmpFace_fc en la tabla personas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE personas SET per_tmpFace_fc = null"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_tmpFace_fc en la tabla personas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If Not fControlCampo("per_lenFace_fc", "personas", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "ALTER TABLE personas ADD COLUMN per_lenFace_fc INTEGER"
                Else
                    oCmd.CommandText = "ALTER TABLE personas ADD per_lenFace_fc INTEGER"
                End If
                oCmd.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo per_lenFace_fc en la tabla personas", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                oCmd.CommandText = "UPDATE personas SET per_lenFace_fc = null"
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo agregar el campo per_lenFace_fc en la tabla personas. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If fControlCampo("jus_exportacion_horas", "justificaciones", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdPG Then
                    ' The 13-character resize runs on every start while fControlCampo returns True
                    ' for jus_exportacion_horas. A rejected statement shows its error dialog again
                    ' on each start.
                    oCmd.CommandText = "ALTER TABLE justificaciones ALTER COLUMN jus_exportacion_horas TYPE VARCHAR (13)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE justificaciones ALTER COLUMN jus_exportacion_horas NVARCHAR (13)"
                Else
                    oCmd.CommandText = "ALTER TABLE justificaciones ALTER COLUMN jus_exportacion_horas TEXT (13)"
                End If
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("No se pudo actualizar el campo jus_exportacion_horas en la tabla justificaciones. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If fControlCampo("jus_exportacion_horas", "justificaciones", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdPG Then
                    ' jus_exportacion_veces gets the same 13-character width as
                    ' jus_exportacion_horas, using the same three dialect forms.
                    oCmd.CommandText = "ALTER TABLE justificaciones ALTER COLUMN jus_exportacion_veces TYPE VARCHAR (13)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE justificaciones ALTER COLUMN jus_exportacion_veces NVARCHAR (13)"
                Else
                    oCmd.CommandText = "ALTER TABLE justificaciones ALTER COLUMN jus_exportacion_veces TEXT (13)"
                End If
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo actualizar el campo jus_exportacion_veces en la tabla justificaciones. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If fControlCampo("jus_exportacion_horas", "justificaciones", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdPG Then
                    ' con_exportacion in conceptos is resized to 13 characters as well, so the
                    ' export codes in justificaciones and conceptos share one width.
                    oCmd.CommandText = "ALTER TABLE conceptos ALTER COLUMN con_exportacion TYPE VARCHAR (13)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE conceptos ALTER COLUMN con_exportacion NVARCHAR (13)"
                Else
                    oCmd.CommandText = "ALTER TABLE conceptos ALTER COLUMN con_exportacion TEXT (13)"
                End If
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo actualizar el campo com_exportacion en la tabla conceptos. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If fControlCampo("concepto_expo", "expoSSJJ", fCNX) Then
            Try
                If oSistemaCFG.tipoBD = bdPG Then
                    ' concepto_expo was created as CHAR(10) in expoSSJJ. This resize brings it to
                    ' 13 characters, the same width as con_exportacion, and it runs on every start
                    ' while the column is found.
                    oCmd.CommandText = "ALTER TABLE expoSSJJ ALTER COLUMN concepto_expo TYPE VARCHAR (13)"
                ElseIf oSistemaCFG.tipoBD = bdSQL Then
                    oCmd.CommandText = "ALTER TABLE expoSSJJ ALTER COLUMN concepto_expo NVARCHAR (13)"
                Else
                    oCmd.CommandText = "ALTER TABLE expoSSJJ ALTER COLUMN concepto_expo TEXT (13)"
                End If
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("No se pudo actualizar el campo concepto_expo en la tabla expoSSJJ. Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' Always True when reached. Callers cannot tell from this value whether any step failed.
        Return resp
    End Function


End Module
