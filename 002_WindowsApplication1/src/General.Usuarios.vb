Imports System.Data.OleDb
Imports DevComponents.DotNetBar
Imports System.Security.Cryptography


Partial Module General

    ''' <summary>
    ''' Loads one user row into a new cUsuario and signals the outcome through its id. The id is the
    ''' stored one when a row matches, -1 when none matches, and -2 when the usuarios table has no
    ''' rows at all. An empty sLogin selects by ID; any other sLogin selects by login and ID is
    ''' ignored. Errors are shown in a message box and the partly filled object is still returned,
    ''' so callers must test id rather than expect an exception.
    ''' </summary>
    Public Function fBuscarDatosUsuario(ByVal CNX As OleDbConnection, ByVal ID As Integer, ByVal sLogin As String) As cUsuario
        Dim oUsuario As New cUsuario
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader = Nothing
        Dim sSQL As String

        cmd = New OleDbCommand
        ' -1 survives only when the read loop below never runs, and the check after the loop
        ' relies on this starting value to detect "not found".
        oUsuario.id = -1

        Try

            ' ID is an Integer, so concatenating it yields only digits. The login is bound to a
            ' positional ? placeholder, and OleDb does not use the name "@login" for binding.
            If sLogin = "" Then
                sSQL = "select * from usuarios where usuario_id = " & ID
            Else
                sSQL = "select * from usuarios where usuario_login = ?"
                cmd.Parameters.AddWithValue("@login", sLogin)
            End If

            cmd.CommandText = sSQL
            cmd.Connection = CNX

            ' The caller owns the connection. It is opened here only if closed and is left open
            ' afterwards for later calls.
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If
            reader = cmd.ExecuteReader()
            ' If more than one row matches, each pass overwrites the fields, so the last row read
            ' wins.
            Do While reader.Read()
                ' These columns, and the first eleven permission columns below, are copied without
                ' a null check. A null in any of them raises an error that the Catch reports,
                ' leaving the object partly filled.
                oUsuario.Apellido = reader("usuario_apellido")
                ' A null password becomes an empty string, so Clave always holds a string after a
                ' match.
                If Not IsDBNull(reader("usuario_clave")) Then
                    oUsuario.Clave = reader("usuario_clave")
                Else
                    oUsuario.Clave = ""
                End If
                oUsuario.id = reader("usuario_id")
                oUsuario.Login = reader("usuario_login")
                oUsuario.Nombre = reader("usuario_nombre")


                oUsuario.PermisoRegistros = reader("permiso_registros")
                oUsuario.PermisoComunicacionCfg = reader("permiso_comunicacion_cfg")
                oUsuario.PermisoAsistenciaCfg = reader("permiso_asistencia_cfg")
                oUsuario.PermisoUsuarios = reader("permiso_usuarios")
                oUsuario.PermisoRegistradores = reader("permiso_registradores")
                oUsuario.PermisoGrupos = reader("permiso_grupos")
                oUsuario.PermisoPersonas = reader("permiso_personas")
                oUsuario.PermisoSincro = reader("permiso_sincro")
                oUsuario.PermisoHorarios = reader("permiso_horarios")
                oUsuario.PermisoJustificaciones = reader("permiso_justificaciones")
                oUsuario.PermisoFeriados = reader("permiso_feriados")
                ' From here on each permission column is optional. When it is null the property
                ' keeps whatever default cUsuario gives it, instead of failing.
                If Not IsDBNull(reader("permiso_categorias")) Then
                    oUsuario.PermisoCategorias = reader("permiso_categorias")
                End If
                If Not IsDBNull(reader("permiso_novedades")) Then
                    oUsuario.PermisoNovedades = reader("permiso_novedades")
                End If
                If Not IsDBNull(reader("permiso_mmd_fichadas")) Then
                    oUsuario.PermisoMMDFichadas = reader("permiso_mmd_fichadas")
                End If
                If Not IsDBNull(reader("permiso_mmd_horario")) Then
                    oUsuario.PermisoMMDHorario = reader("permiso_mmd_horario")
                End If
                If Not IsDBNull(reader("permiso_mmd_justificaciones")) Then
                    oUsuario.PermisoMMDJustificaciones = reader("permiso_mmd_justificaciones")
                End If
                If Not IsDBNull(reader("permiso_mmd_otros")) Then
                    oUsuario.PermisoMMDotros = reader("permiso_mmd_otros")
                End If
                If Not IsDBNull(reader("permiso_mantenimiento")) Then
                    oUsuario.PermisoMantenimiento = reader("permiso_mantenimiento")
                End If
                If Not IsDBNull(reader("permiso_estaciones")) Then
                    oUsuario.PermisoEstaciones = reader("permiso_estaciones")
                End If

                If Not IsDBNull(reader("permiso_download")) Then
                    oUsuario.PermisoDownload = reader("permiso_download")
                End If

                If Not IsDBNull(reader("permiso_upload")) Then
                    oUsuario.PermisoUpload = reader("permiso_upload")
                End If

                If Not IsDBNull(reader("permiso_conceptos")) Then
                    oUsuario.PermisoConceptos = reader("permiso_conceptos")
                End If

                If Not IsDBNull(reader("permiso_procesos")) Then
                    oUsuario.PermisoProcesos = reader("permiso_procesos")
                End If

                If Not IsDBNull(reader("permiso_accesos_cfg")) Then
                    oUsuario.PermisoAccesosCFG = reader("permiso_accesos_cfg")
                End If

                If Not IsDBNull(reader("permiso_accesos_accesos")) Then
                    oUsuario.PermisoAccesosAccesos = reader("permiso_accesos_accesos")
                End If

                If Not IsDBNull(reader("permiso_accesos_horarios")) Then
                    oUsuario.PermisoAccesosHorarios = reader("permiso_accesos_horarios")
                End If

                If Not IsDBNull(reader("permiso_accesos_perfiles")) Then
                    oUsuario.PermisoAccesosPerfiles = reader("permiso_accesos_perfiles")
                End If

                If Not IsDBNull(reader("permiso_accesos_notificaciones")) Then
                    oUsuario.PermisoAccesosNotificaciones = reader("permiso_accesos_notificaciones")
                End If

                If Not IsDBNull(reader("permiso_accesos_visitas")) Then
                    oUsuario.PermisoAccesosVisitas = reader("permiso_accesos_visitas")
                End If

                If Not IsDBNull(reader("permiso_accesos_operaciones")) Then
                    oUsuario.PermisoAccesosOperaciones = reader("permiso_accesos_operaciones")
                End If

                If Not IsDBNull(reader("permiso_sistema_cfg")) Then
                    oUsuario.PermisoSistemaCfg = reader("permiso_sistema_cfg")
                End If

                If Not IsDBNull(reader("permiso_auditoria")) Then
                    oUsuario.PermisoAuditoria = reader("permiso_auditoria")
                End If

                If Not IsDBNull(reader("permiso_personas_listado")) Then
                    oUsuario.PermisoPersonasListados = reader("permiso_personas_listado")
                End If

                If Not IsDBNull(reader("permiso_accesos_visitas_manual")) Then
                    oUsuario.PermisoAccesosVisitasManual = reader("permiso_accesos_visitas_manual")
                End If

                If Not IsDBNull(reader("permiso_asistencia_reportes")) Then
                    oUsuario.PermisoAsistenciaReportes = reader("permiso_asistencia_reportes")
                End If

                If Not IsDBNull(reader("permiso_accesos_reportes")) Then
                    oUsuario.PermisoAccesosReportes = reader("permiso_accesos_reportes")
                End If

                If Not IsDBNull(reader("permiso_envioReportes")) Then
                    oUsuario.permisoEnvioReportes = reader("permiso_envioReportes")
                End If


            Loop
            ' ADO.NET allows one open reader per connection, so this reader must be closed before
            ' the same command runs again.
            reader.Close()

            ' Only when nothing matched, a second query tells an empty table from a missing user:
            ' with no rows at all, id becomes -2, otherwise -1 stays. Parameters are cleared
            ' because this SQL has no placeholder.
            If oUsuario.id = -1 Then
                cmd.Parameters.Clear()
                cmd.CommandText = "select * from usuarios"
                reader = cmd.ExecuteReader
                If Not reader.HasRows Then
                    oUsuario.id = -2
                End If
                reader.Close()
            End If

        Catch ex As Exception
            MessageBox.Show("Se ha producidor el error: " & ex.Message, "Rutina fBuscarDatosUsuario", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closes a reader left open when an exception hit mid-read. The connection itself is
            ' not closed.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
        End Try
        Return oUsuario
    End Function

    ''' <summary>
    ''' Inserts a new user and returns its usuario_id, read back by login. It returns eLOGIN when
    ''' the login is already taken, and eDESCONOCIDO after any exception, which is also shown with
    ''' the failing SQL. It returns 0 if the read-back finds no row.
    ''' </summary>
    Public Function fAltaUsuario(ByVal CNX As OleDbConnection, ByVal Usuario As cUsuario) As Integer
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader = Nothing
        Dim sSQL As String

        Dim iResu As Integer = 0

        cmd = New OleDbCommand

        Try


            cmd.CommandText = "select * from usuarios where usuario_login = ?"
            ' A Nothing login is bound as an empty string, so the duplicate check, the insert and
            ' the read-back all use the same value.
            cmd.Parameters.AddWithValue("@login", If(Usuario.Login, ""))
            cmd.Connection = CNX

            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            reader = cmd.ExecuteReader()
            ' Any matching row, whatever their count, sets iResu to eLOGIN.
            Do While reader.Read()
                iResu = eLOGIN
            Loop
            reader.Close()
            ' The early return fires only for negative values, so the duplicate-login result
            ' relies on eLOGIN being below zero. The Finally block still runs on this path.
            If iResu < 0 Then
                Return iResu
            End If

            ' Columns and values are matched by position: 4 text placeholders, then 37 quoted
            ' permission values, 41 in all. A new permission must go at the same place in both
            ' lists, and into fBuscarDatosUsuario and fEditarUSuario as well.
            sSQL = "insert into usuarios "
            sSQL = sSQL & "(usuario_apellido, usuario_nombre, usuario_clave,"
            sSQL = sSQL & "usuario_login,permiso_registros,  permiso_usuarios, permiso_comunicacion_cfg, permiso_registradores, "
            sSQL = sSQL & "permiso_asistencia_cfg,  permiso_horarios, permiso_feriados, permiso_justificaciones, "
            sSQL = sSQL & "permiso_grupos, permiso_personas, permiso_sincro, permiso_categorias, permiso_novedades, permiso_mmd_fichadas, permiso_mmd_horario, "
            sSQL = sSQL & " permiso_mmd_justificaciones, permiso_mmd_otros, permiso_procesos, permiso_mantenimiento , "
            sSQL = sSQL & "permiso_estaciones, permiso_download, permiso_upload, permiso_conceptos, permiso_accesos_cfg, permiso_accesos_horarios, permiso_accesos_accesos, permiso_accesos_perfiles, permiso_accesos_notificaciones, permiso_accesos_visitas, permiso_accesos_operaciones, permiso_sistema_cfg, permiso_auditoria, permiso_personas_listado, permiso_asistencia_reportes, permiso_accesos_visitas_manual, permiso_accesos_reportes, permiso_envioReportes"
            sSQL = sSQL & ") values ("

            ' The four ? map, in order, to apellido, nombre, clave and login. OleDb binds by
            ' order, so the AddWithValue calls below must follow this sequence.
            sSQL = sSQL & "?,"
            sSQL = sSQL & "?,"
            sSQL = sSQL & "?,"
            sSQL = sSQL & "?,"
            ' Each permission is written into the SQL as quoted text produced by VB's string
            ' conversion of the property value.
            sSQL = sSQL & "'" & Usuario.PermisoRegistros & "',"
            sSQL = sSQL & "'" & Usuario.PermisoUsuarios & "',"
            sSQL = sSQL & "'" & Usuario.PermisoComunicacionCfg & "',"
            sSQL = sSQL & "'" & Usuario.PermisoRegistradores & "',"

            sSQL = sSQL & "'" & Usuario.PermisoAsistenciaCfg & "',"
            sSQL = sSQL & "'" & Usuario.PermisoHorarios & "',"
            sSQL = sSQL & "'" & Usuario.PermisoFeriados & "',"
            sSQL = sSQL & "'" & Usuario.PermisoJustificaciones & "',"
            sSQL = sSQL & "'" & Usuario.PermisoGrupos & "',"
            sSQL = sSQL & "'" & Usuario.PermisoPersonas & "',"
            sSQL = sSQL & "'" & Usuario.PermisoSincro & "',"
            sSQL = sSQL & "'" & Usuario.PermisoCategorias & "',"
            sSQL = sSQL & "'" & Usuario.PermisoNovedades & "',"
            sSQL = sSQL & "'" & Usuario.PermisoMMDFichadas & "',"

            sSQL = sSQL & "'" & Usuario.PermisoMMDHorario & "',"
            sSQL = sSQL & "'" & Usuario.PermisoMMDJustificaciones & "',"
            sSQL = sSQL & "'" & Usuario.PermisoMMDotros & "',"
            sSQL = sSQL & "'" & Usuario.PermisoProcesos & "',"
            sSQL = sSQL & "'" & Usuario.PermisoMantenimiento & "',"
            sSQL = sSQL & "'" & Usuario.PermisoEstaciones & "',"
            sSQL = sSQL & "'" & Usuario.PermisoDownload & "',"
            sSQL = sSQL & "'" & Usuario.PermisoUpload & "',"
            sSQL = sSQL & "'" & Usuario.PermisoConceptos & "',"
            sSQL = sSQL & "'" & Usuario.PermisoAccesosCFG & "',"
            sSQL = sSQL & "'" & Usuario.PermisoAccesosHorarios & "',"
            sSQL = sSQL & "'" & Usuario.PermisoAccesosAccesos & "',"
            sSQL = sSQL & "'" & Usuario.PermisoAccesosPerfiles & "',"
            sSQL = sSQL & "'" & Usuario.PermisoAccesosNotificaciones & "',"
            sSQL = sSQL & "'" & Usuario.PermisoAccesosVisitas & "',"
            sSQL = sSQL & "'" & Usuario.PermisoAccesosOperaciones & "',"
            sSQL = sSQL & "'" & Usuario.PermisoSistemaCfg & "',"
            sSQL = sSQL & "'" & Usuario.PermisoAuditoria & "',"
            sSQL = sSQL & "'" & Usuario.PermisoPersonasListados & "',"
            sSQL = sSQL & "'" & Usuario.PermisoAsistenciaReportes & "',"
            sSQL = sSQL & "'" & Usuario.PermisoAccesosVisitasManual & "',"
            sSQL = sSQL & "'" & Usuario.PermisoAccesosReportes & "',"
            sSQL = sSQL & "'" & Usuario.permisoEnvioReportes & "')"

            cmd.CommandText = sSQL
            ' Clearing removes the duplicate-check parameter, which would otherwise bind to the
            ' first placeholder and shift every value after it.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@apellido", If(Usuario.Apellido, ""))
            cmd.Parameters.AddWithValue("@nombre", If(Usuario.Nombre, ""))
            cmd.Parameters.AddWithValue("@clave", If(Usuario.Clave, ""))
            cmd.Parameters.AddWithValue("@login", If(Usuario.Login, ""))
            cmd.ExecuteNonQuery()

            ' Reset so that, if the read-back finds no row, 0 is returned rather than the value
            ' from the duplicate check.
            iResu = 0
            cmd.CommandText = "select * from usuarios where usuario_login = ?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@login", If(Usuario.Login, ""))
            reader = cmd.ExecuteReader()
            ' The new id comes from the row holding the login just inserted. The earlier check
            ' left no other row with that login, and with several rows the last read would win.
            Do While reader.Read()
                iResu = reader("usuario_id")
            Loop
            reader.Close()

        Catch ex As Exception
            iResu = eDESCONOCIDO
            MessageBox.Show("Se ha producido el error: " & ex.Message & ". CMD: " & cmd.CommandText, "Rutina fAltaUsuario", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
        End Try

        Return iResu

    End Function

    ''' <summary>
    ''' Updates the user identified by Usuario.id. It returns eLOGIN if another user already has the
    ''' login, 0 on success, and eDESCONOCIDO after an OleDbException, whose message and SQL are
    ''' shown. Only OleDbException is caught; any other exception reaches the caller.
    ''' </summary>
    Public Function fEditarUSuario(ByVal CNX As OleDbConnection, ByVal Usuario As cUsuario) As Integer

        Dim cmd As OleDbCommand
        Dim sSQL As String
        Dim reader As OleDbDataReader = Nothing

        cmd = New OleDbCommand

        Dim iResu As Integer = 0

        Try
            cmd.Connection = CNX
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If
            ' Excluding the user's own id lets a user keep their current login without being
            ' reported as a duplicate.
            cmd.CommandText = "select * from usuarios where usuario_login = ? and not usuario_id = " & Usuario.id
            cmd.Parameters.AddWithValue("@login", If(Usuario.Login, ""))
            reader = cmd.ExecuteReader()
            Do While reader.Read()
                iResu = eLOGIN
            Loop
            reader.Close()
            ' As in fAltaUsuario, this early return depends on eLOGIN being negative.
            If iResu < 0 Then
                Return iResu
            End If
            ' The three ? stand for apellido, nombre and login, in that order. Permission values
            ' follow as quoted text, each assigned to its named column, so their order here does
            ' not matter.
            sSQL = "update usuarios set usuario_apellido = ?"
            sSQL = sSQL & ", usuario_nombre = ?, "
            sSQL = sSQL & "usuario_login = ?, "
            sSQL = sSQL & "permiso_registros = '" & Usuario.PermisoRegistros & "', "
            sSQL = sSQL & "permiso_usuarios = '" & Usuario.PermisoUsuarios & "', "
            sSQL = sSQL & "permiso_comunicacion_cfg = '" & Usuario.PermisoComunicacionCfg & " ', "
            sSQL = sSQL & "permiso_envioReportes = '" & Usuario.permisoEnvioReportes & "', "
            sSQL = sSQL & "permiso_registradores = '" & Usuario.PermisoRegistradores & "', "
            sSQL = sSQL & "permiso_asistencia_cfg = '" & Usuario.PermisoAsistenciaCfg & " ', "
            sSQL = sSQL & "permiso_horarios = '" & Usuario.PermisoHorarios & "', "
            sSQL = sSQL & "permiso_feriados = '" & Usuario.PermisoFeriados & " ', "
            sSQL = sSQL & "permiso_justificaciones = '" & Usuario.PermisoJustificaciones & "', "
            sSQL = sSQL & "permiso_grupos = '" & Usuario.PermisoGrupos & " ', "
            sSQL = sSQL & "permiso_personas = '" & Usuario.PermisoPersonas & "', "
            sSQL = sSQL & "permiso_sincro = '" & Usuario.PermisoSincro & "', "
            sSQL = sSQL & "permiso_categorias = '" & Usuario.PermisoCategorias & "', "
            sSQL = sSQL & "permiso_novedades = '" & Usuario.PermisoNovedades & "', "
            sSQL = sSQL & "permiso_mmd_fichadas = '" & Usuario.PermisoMMDFichadas & "', "
            sSQL = sSQL & "permiso_mmd_horario = '" & Usuario.PermisoMMDHorario & "', "

            sSQL = sSQL & "permiso_mmd_justificaciones = '" & Usuario.PermisoMMDJustificaciones & "', "
            sSQL = sSQL & "permiso_mmd_otros = '" & Usuario.PermisoMMDotros & "', "
            sSQL = sSQL & "permiso_mantenimiento = '" & Usuario.PermisoMantenimiento & "', "
            sSQL = sSQL & "permiso_estaciones = '" & Usuario.PermisoEstaciones & "', "
            sSQL = sSQL & "permiso_download = '" & Usuario.PermisoDownload & "', "
            sSQL = sSQL & "permiso_upload = '" & Usuario.PermisoUpload & "', "
            sSQL = sSQL & "permiso_conceptos = '" & Usuario.PermisoConceptos & "', "
            sSQL = sSQL & "permiso_procesos = '" & Usuario.PermisoProcesos & "', "
            sSQL = sSQL & "permiso_accesos_cfg = '" & Usuario.PermisoAccesosCFG & "', "
            sSQL = sSQL & "permiso_accesos_horarios = '" & Usuario.PermisoAccesosHorarios & "', "
            sSQL = sSQL & "permiso_accesos_accesos = '" & Usuario.PermisoAccesosAccesos & "', "
            sSQL = sSQL & "permiso_accesos_perfiles = '" & Usuario.PermisoAccesosPerfiles & "', "
            sSQL = sSQL & "permiso_accesos_notificaciones = '" & Usuario.PermisoAccesosNotificaciones & "', "
            sSQL = sSQL & "permiso_accesos_operaciones = '" & Usuario.PermisoAccesosOperaciones & "', "
            sSQL = sSQL & "permiso_sistema_cfg = '" & Usuario.PermisoSistemaCfg & "', "
            sSQL = sSQL & "permiso_accesos_visitas = '" & Usuario.PermisoAccesosVisitas & "', "
            sSQL = sSQL & "permiso_auditoria = '" & Usuario.PermisoAuditoria & "', "
            sSQL = sSQL & "permiso_personas_listado = '" & Usuario.PermisoPersonasListados & "', "
            sSQL = sSQL & "permiso_asistencia_reportes = '" & Usuario.PermisoAsistenciaReportes & "', "
            sSQL = sSQL & "permiso_accesos_visitas_manual = '" & Usuario.PermisoAccesosVisitasManual & "', "
            sSQL = sSQL & "permiso_accesos_reportes = '" & Usuario.PermisoAccesosReportes & "'"

            ' The duplicate-check parameter is removed before the update's own values are bound in
            ' placeholder order.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@apellido", If(Usuario.Apellido, ""))
            cmd.Parameters.AddWithValue("@nombre", If(Usuario.Nombre, ""))
            cmd.Parameters.AddWithValue("@login", If(Usuario.Login, ""))

            ' The password is written only when CambioClave is set, and otherwise the stored
            ' password stays unchanged. Its placeholder comes after login, so its parameter is
            ' added fourth, matching the SQL.
            If Usuario.CambioClave Then
                sSQL = sSQL & ", usuario_clave = ?"
                cmd.Parameters.AddWithValue("@clave", If(Usuario.Clave, ""))
            End If

            ' The where clause is appended last, after the optional password assignment, so the
            ' SQL is valid in both cases.
            sSQL = sSQL & " where usuario_id = " & Usuario.id
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            iResu = 0

        Catch ex As OleDbException
            iResu = eDESCONOCIDO
            MessageBox.Show(ex.Message)
            MessageBox.Show(cmd.CommandText)
        Finally
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
        End Try

        Return iResu
    End Function

    ''' <summary>
    ''' Fills a ListView from any query passed in sSeleccion, which must return columns named id,
    ''' codigo and descripcion. It uses the module-level connection oCNX rather than a passed one.
    ''' Columns are rebuilt on every call, and errors are shown in a message box.
    ''' </summary>
    Public Sub pCargarListaGrupos(ByVal sSeleccion As String, ByVal oLista As ListView)

        Dim comm As OleDbCommand
        comm = New OleDbCommand

        oLista.Columns.Clear()
        ' Column widths are 40, 100 and 410 pixels, for 550 in all.
        oLista.Columns.Add("Id", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Codigo", 100, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 410, HorizontalAlignment.Left)

        oLista.View = View.Details

        comm.CommandText = sSeleccion
        comm.Connection = oCNX

        Dim reader As OleDbDataReader = Nothing
        Dim itmX As ListViewItem
        Dim iCant As Integer

        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            reader = comm.ExecuteReader()
            ' Items are cleared only after the query runs, so a query that fails leaves the
            ' previous rows in the list.
            oLista.Items.Clear()

            Do While reader.Read()
                itmX = New ListViewItem

                ' id is read without a null check. codigo and descripcion fall back to an empty
                ' string, so every item has exactly two sub-items, which the shading below reaches
                ' as indexes 1 and 2.
                itmX.Text = reader("id")
                If Not IsDBNull(reader("codigo")) Then
                    itmX.SubItems.Add(reader("codigo"))
                Else
                    itmX.SubItems.Add("")
                End If
                If Not IsDBNull(reader("descripcion")) Then
                    itmX.SubItems.Add(reader("descripcion"))
                Else
                    itmX.SubItems.Add("")
                End If
                ' iCant counts the rows already added, starting at 0, so the first row is tested
                ' with 0 and the second with 1. Each row for which fEsImpar(iCant) is true gets a
                ' light gray background on the item and on both sub-items.
                If fEsImpar(iCant) Then
                    itmX.BackColor = Color.LightGray
                    itmX.SubItems.Item(1).BackColor = Color.LightGray
                    itmX.SubItems.Item(2).BackColor = Color.LightGray

                End If
                oLista.Items.Add(itmX)

                iCant = iCant + 1
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
        End Try

    End Sub

End Module
