' Looks up a person in the personas table through an OLE DB connection and copies the matching row
' into a persona object, either by per_numero or by a zero-padded legajo. Both functions follow
' the same path: create a persona, call Inicializar, mark IDPersona as -1, open the connection if
' it is closed, copy every row the query returns into that one object, and show a message box
' instead of throwing when anything inside the Try fails. A caller can tell "no row" by IDPersona
' still being -1, provided the matching row has a non-null idpersona. The connection is opened on
' demand but never closed here, so it stays open after either call.
Imports System.Data.OleDb

Partial Module General

    ''' <summary>
    ''' Returns the persona whose per_numero equals IDEnroll; no matching row gives a persona with
    ''' only the Inicializar defaults and IDPersona = -1.
    ''' </summary>
    Public Function fBuscarPersonaIdEnroll(ByVal IDEnroll As Long, ByVal cnx As OleDbConnection) As persona

        ' Assigning to the function name sets the return value, so every later field assignment is
        ' made directly on the object the caller receives.
        fBuscarPersonaIdEnroll = New persona

        Dim Cmd As New OleDbCommand
        Cmd.Connection = cnx
        ' The Long is turned into its decimal text and appended to the SQL, so per_numero is
        ' compared as a number, e.g. IDEnroll 57 gives "... where per_numero  = 57".
        Cmd.CommandText = "select * from personas where per_numero  = " & IDEnroll

        fBuscarPersonaIdEnroll.Inicializar()
        ' Set after Inicializar so the -1 marker wins over whatever Inicializar leaves in
        ' IDPersona; it is only replaced when a row supplies a non-null idpersona.
        fBuscarPersonaIdEnroll.IDPersona = -1

        Try
            ' Opens only a Closed connection, so a connection the caller already opened is reused
            ' as is.
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If

            ' The Using block disposes the reader even when a column read throws, and the Catch
            ' below then reports the error.
            Using reader As OleDbDataReader = Cmd.ExecuteReader
            ' Every returned row is copied onto the same object, so when several rows share the
            ' number the values left at the end come from the last row read.
            While reader.Read()
                ' IDEnroll is taken from the argument, not from the row, and only when at least
                ' one row is read.
                fBuscarPersonaIdEnroll.IDEnroll = IDEnroll
                If Not IsDBNull(reader.Item("idpersona")) Then fBuscarPersonaIdEnroll.IDPersona = reader.Item("idpersona")
                fBuscarPersonaIdEnroll.Agrupacion1 = reader.Item("per_agrupacion1")
                If Not IsDBNull(reader.Item("per_agrupacion2")) Then fBuscarPersonaIdEnroll.Agrupacion2 = reader.Item("per_agrupacion2")
                If Not IsDBNull(reader.Item("per_agrupacion3")) Then fBuscarPersonaIdEnroll.Agrupacion3 = reader.Item("per_agrupacion3")
                If Not IsDBNull(reader.Item("per_apellido")) Then fBuscarPersonaIdEnroll.Apellido = reader.Item("per_apellido")
                If Not IsDBNull(reader.Item("per_nombre")) Then fBuscarPersonaIdEnroll.Nombre = reader.Item("per_nombre")
                If Not IsDBNull(reader.Item("per_categoria")) Then fBuscarPersonaIdEnroll.Categoria = reader.Item("per_categoria")
                If Not IsDBNull(reader.Item("per_extras")) Then fBuscarPersonaIdEnroll.Extras = reader.Item("per_extras")
                If Not IsDBNull(reader.Item("per_fecha_alta")) Then fBuscarPersonaIdEnroll.FechaAlta = reader.Item("per_fecha_alta")
                If Not IsDBNull(reader.Item("per_fecha_baja")) Then fBuscarPersonaIdEnroll.FechaBaja = reader.Item("per_fecha_baja")
                If Not IsDBNull(reader.Item("per_horario")) Then fBuscarPersonaIdEnroll.Horario = reader.Item("per_horario")
                If Not IsDBNull(reader.Item("per_legajo")) Then fBuscarPersonaIdEnroll.Legajo = reader.Item("per_legajo")
                If Not IsDBNull(reader.Item("per_nombre_corto")) Then fBuscarPersonaIdEnroll.NombreCorto = reader.Item("per_nombre_corto")
                ' A null per_primera_ultima is stored as "N" rather than left at the Inicializar
                ' value; SabadoIngles and Extras get the same "N" default below.
                If Not IsDBNull(reader.Item("per_primera_ultima")) Then fBuscarPersonaIdEnroll.PrimeraUltima = reader.Item("per_primera_ultima") Else fBuscarPersonaIdEnroll.PrimeraUltima = "N"
                If Not IsDBNull(reader.Item("per_tarjeta")) Then fBuscarPersonaIdEnroll.Tarjeta = reader.Item("per_tarjeta")
                ' Extras is read a second time here; this assignment runs after the one above, so
                ' a null per_extras ends as "N".
                If Not IsDBNull(reader.Item("per_extras")) Then fBuscarPersonaIdEnroll.Extras = reader.Item("per_extras") Else fBuscarPersonaIdEnroll.Extras = "N"
                If Not IsDBNull(reader.Item("per_sabado_ingles")) Then fBuscarPersonaIdEnroll.SabadoIngles = reader.Item("per_sabado_ingles") Else fBuscarPersonaIdEnroll.SabadoIngles = "N"
                If Not IsDBNull(reader.Item("per_inicio_rotacion")) Then fBuscarPersonaIdEnroll.InicioRotacion = reader.Item("per_inicio_rotacion") Else fBuscarPersonaIdEnroll.InicioRotacion = ""
                ' Numeric columns with no value get fixed fallbacks: -1 for idPerfil, Destino and
                ' pinPerDrive, 0 for TipoPersona and PrivilegioReloj.
                If Not IsDBNull(reader.Item("per_idperfil")) Then fBuscarPersonaIdEnroll.idPerfil = reader.Item("per_idperfil") Else fBuscarPersonaIdEnroll.idPerfil = -1
                If Not IsDBNull(reader.Item("per_tipo_persona")) Then fBuscarPersonaIdEnroll.TipoPersona = reader.Item("per_tipo_persona") Else fBuscarPersonaIdEnroll.TipoPersona = 0
                If Not IsDBNull(reader.Item("per_privilegio_reloj")) Then fBuscarPersonaIdEnroll.PrivilegioReloj = reader.Item("per_privilegio_reloj") Else fBuscarPersonaIdEnroll.PrivilegioReloj = 0
                If Not IsDBNull(reader.Item("per_destino")) Then fBuscarPersonaIdEnroll.Destino = reader.Item("per_destino") Else fBuscarPersonaIdEnroll.Destino = -1
                If Not IsDBNull(reader.Item("per_empresa_visita")) Then fBuscarPersonaIdEnroll.EmpresaVisita = reader.Item("per_empresa_visita") Else fBuscarPersonaIdEnroll.EmpresaVisita = ""
                ' The two expiry dates, birth date, address, phone, fixed hours, clock key and
                ' mail have no Else branch, so a null leaves the Inicializar value.
                If Not IsDBNull(reader.Item("per_vencimiento1")) Then fBuscarPersonaIdEnroll.VencimientoTarjeta = reader.Item("per_vencimiento1")
                If Not IsDBNull(reader.Item("per_vencimiento2")) Then fBuscarPersonaIdEnroll.VencimientoVarios = reader.Item("per_vencimiento2")
                If Not IsDBNull(reader.Item("per_fechanacimiento")) Then fBuscarPersonaIdEnroll.FechaNacimiento = reader.Item("per_fechanacimiento")
                If Not IsDBNull(reader.Item("per_direccion")) Then fBuscarPersonaIdEnroll.Direccion = reader.Item("per_direccion")
                If Not IsDBNull(reader.Item("per_telefono")) Then fBuscarPersonaIdEnroll.Telefono = reader.Item("per_telefono")
                If Not IsDBNull(reader.Item("per_horasfijas")) Then fBuscarPersonaIdEnroll.HorasFijas = reader.Item("per_horasfijas")
                If Not IsDBNull(reader.Item("per_clave_reloj")) Then fBuscarPersonaIdEnroll.ClaveReloj = reader.Item("per_clave_reloj")
                If Not IsDBNull(reader.Item("per_mail")) Then fBuscarPersonaIdEnroll.Mail = reader.Item("per_mail")
                If Not IsDBNull(reader.Item("per_pin_pendrive")) Then fBuscarPersonaIdEnroll.pinPerDrive = reader.Item("per_pin_pendrive") Else fBuscarPersonaIdEnroll.pinPerDrive = -1
                ' Face data comes in template/length pairs; a null template becomes "" and a null
                ' length becomes -1, so both fields show the missing data.
                If Not IsDBNull(reader.Item("per_tmpface")) Then fBuscarPersonaIdEnroll.sFaceTmp = reader.Item("per_tmpface") Else fBuscarPersonaIdEnroll.sFaceTmp = ""
                If Not IsDBNull(reader.Item("per_lenface")) Then fBuscarPersonaIdEnroll.iFaceLen = reader.Item("per_lenface") Else fBuscarPersonaIdEnroll.iFaceLen = -1
                If Not IsDBNull(reader.Item("per_tmpface_vl")) Then fBuscarPersonaIdEnroll.sFaceTmpVL = reader.Item("per_tmpface_vl") Else fBuscarPersonaIdEnroll.sFaceTmpVL = ""
                If Not IsDBNull(reader.Item("per_lenface_vl")) Then fBuscarPersonaIdEnroll.iFaceLenVL = reader.Item("per_lenface_vl") Else fBuscarPersonaIdEnroll.iFaceLenVL = -1

                ' The FC pair follows the same "" and -1 fallback as the plain and VL pairs above.
                If Not IsDBNull(reader.Item("per_tmpface_fc")) Then fBuscarPersonaIdEnroll.sFaceTmpFC = reader.Item("per_tmpface_fc") Else fBuscarPersonaIdEnroll.sFaceTmpFC = ""
                If Not IsDBNull(reader.Item("per_lenface_fc")) Then fBuscarPersonaIdEnroll.iFaceLenFC = reader.Item("per_lenface_fc") Else fBuscarPersonaIdEnroll.iFaceLenFC = -1
                ' A null per_cuil is stored as an empty string.
                If Not IsDBNull(reader.Item("per_cuil")) Then fBuscarPersonaIdEnroll.cuil = reader.Item("per_cuil") Else fBuscarPersonaIdEnroll.cuil = ""
            End While
            reader.Close()
            End Using
        Catch ex As Exception
            ' Errors are shown and swallowed; the function still returns the persona built so far,
            ' which may be partly filled if the failure happened mid-row.
            MessageBox.Show(ex.Message, "Error en funcion fBuscarPersonaIdEnroll", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Function

    ''' <summary>
    ''' Returns the persona whose per_legajo matches legajo after left-padding it with zeros to
    ''' oAsistenciaCFG.DigitosLegajo characters; no match leaves IDPersona = -1.
    ''' </summary>
    Public Function fBuscarPersonaLegajo(ByVal legajo As String, ByVal cnx As OleDbConnection) As persona

        fBuscarPersonaLegajo = New persona
        Dim Cmd As New OleDbCommand
        Cmd.Connection = cnx

        Dim legajoFormateado As String

        legajoFormateado = legajo
        ' Padding runs before the Try, so an exception here reaches the caller instead of the
        ' message box. Example: DigitosLegajo 6 and legajo "123" give "000123"; a legajo already 6
        ' or more characters long is used unchanged.
        If oAsistenciaCFG.DigitosLegajo > legajoFormateado.Length Then
            ' The loop count is the shortfall in length, adding one "0" in front per pass.
            For I = 1 To (oAsistenciaCFG.DigitosLegajo - legajoFormateado.Length)
                legajoFormateado = "0" & legajoFormateado
            Next
        End If

        ' OLE DB binds "?" placeholders by position, so the parameter's name does not matter but
        ' its order does.
        Cmd.CommandText = "select * from personas where per_legajo  = ?"
        ' The padded legajo is sent as a string value, so the match is on the exact padded text.
        Cmd.Parameters.AddWithValue("?", legajoFormateado)

        fBuscarPersonaLegajo.Inicializar()
        ' The -1 marker is set after Inicializar, as in fBuscarPersonaIdEnroll, and survives only
        ' when no row with a non-null idpersona is read.
        fBuscarPersonaLegajo.IDPersona = -1

        Try
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If

            Using reader As OleDbDataReader = Cmd.ExecuteReader
            ' As in the first function, each returned row overwrites the same object, so with
            ' duplicate legajos the last row read decides most fields.
            While reader.Read()

                If Not IsDBNull(reader.Item("idpersona")) Then fBuscarPersonaLegajo.IDPersona = reader.Item("idpersona")
                fBuscarPersonaLegajo.Agrupacion1 = reader.Item("per_agrupacion1")
                If Not IsDBNull(reader.Item("per_agrupacion2")) Then fBuscarPersonaLegajo.Agrupacion2 = reader.Item("per_agrupacion2")
                If Not IsDBNull(reader.Item("per_agrupacion3")) Then fBuscarPersonaLegajo.Agrupacion3 = reader.Item("per_agrupacion3")
                If Not IsDBNull(reader.Item("per_apellido")) Then fBuscarPersonaLegajo.Apellido = reader.Item("per_apellido")
                If Not IsDBNull(reader.Item("per_nombre")) Then fBuscarPersonaLegajo.Nombre = reader.Item("per_nombre")
                If Not IsDBNull(reader.Item("per_categoria")) Then fBuscarPersonaLegajo.Categoria = reader.Item("per_categoria")
                If Not IsDBNull(reader.Item("per_extras")) Then fBuscarPersonaLegajo.Extras = reader.Item("per_extras")
                If Not IsDBNull(reader.Item("per_fecha_alta")) Then fBuscarPersonaLegajo.FechaAlta = reader.Item("per_fecha_alta")
                If Not IsDBNull(reader.Item("per_fecha_baja")) Then fBuscarPersonaLegajo.FechaBaja = reader.Item("per_fecha_baja")
                If Not IsDBNull(reader.Item("per_horario")) Then fBuscarPersonaLegajo.Horario = reader.Item("per_horario")
                ' Unlike fBuscarPersonaIdEnroll, IDEnroll here comes from the row's per_numero,
                ' and a null leaves the Inicializar value.
                If Not IsDBNull(reader.Item("per_numero")) Then fBuscarPersonaLegajo.IDEnroll = reader.Item("per_numero")
                If Not IsDBNull(reader.Item("per_legajo")) Then fBuscarPersonaLegajo.Legajo = reader.Item("per_legajo")
                If Not IsDBNull(reader.Item("per_nombre_corto")) Then fBuscarPersonaLegajo.NombreCorto = reader.Item("per_nombre_corto")
                If Not IsDBNull(reader.Item("per_primera_ultima")) Then fBuscarPersonaLegajo.PrimeraUltima = reader.Item("per_primera_ultima") Else fBuscarPersonaLegajo.PrimeraUltima = "N"
                If Not IsDBNull(reader.Item("per_tarjeta")) Then fBuscarPersonaLegajo.Tarjeta = reader.Item("per_tarjeta")
                ' This second Extras assignment replaces the first, giving "N" when per_extras is
                ' null.
                If Not IsDBNull(reader.Item("per_extras")) Then fBuscarPersonaLegajo.Extras = reader.Item("per_extras") Else fBuscarPersonaLegajo.Extras = "N"
                If Not IsDBNull(reader.Item("per_sabado_ingles")) Then fBuscarPersonaLegajo.SabadoIngles = reader.Item("per_sabado_ingles") Else fBuscarPersonaLegajo.SabadoIngles = "N"
                If Not IsDBNull(reader.Item("per_inicio_rotacion")) Then fBuscarPersonaLegajo.InicioRotacion = reader.Item("per_inicio_rotacion") Else fBuscarPersonaLegajo.InicioRotacion = ""
                If Not IsDBNull(reader.Item("per_idperfil")) Then fBuscarPersonaLegajo.idPerfil = reader.Item("per_idperfil") Else fBuscarPersonaLegajo.idPerfil = -1
                If Not IsDBNull(reader.Item("per_tipo_persona")) Then fBuscarPersonaLegajo.TipoPersona = reader.Item("per_tipo_persona") Else fBuscarPersonaLegajo.TipoPersona = 0
                If Not IsDBNull(reader.Item("per_privilegio_reloj")) Then fBuscarPersonaLegajo.PrivilegioReloj = reader.Item("per_privilegio_reloj") Else fBuscarPersonaLegajo.PrivilegioReloj = 0
                If Not IsDBNull(reader.Item("per_destino")) Then fBuscarPersonaLegajo.Destino = reader.Item("per_destino") Else fBuscarPersonaLegajo.Destino = -1
                If Not IsDBNull(reader.Item("per_empresa_visita")) Then fBuscarPersonaLegajo.EmpresaVisita = reader.Item("per_empresa_visita") Else fBuscarPersonaLegajo.EmpresaVisita = ""
                If Not IsDBNull(reader.Item("per_vencimiento1")) Then fBuscarPersonaLegajo.VencimientoTarjeta = reader.Item("per_vencimiento1")
                If Not IsDBNull(reader.Item("per_vencimiento2")) Then fBuscarPersonaLegajo.VencimientoVarios = reader.Item("per_vencimiento2")
                If Not IsDBNull(reader.Item("per_fechanacimiento")) Then fBuscarPersonaLegajo.FechaNacimiento = reader.Item("per_fechanacimiento")
                If Not IsDBNull(reader.Item("per_direccion")) Then fBuscarPersonaLegajo.Direccion = reader.Item("per_direccion")
                If Not IsDBNull(reader.Item("per_telefono")) Then fBuscarPersonaLegajo.Telefono = reader.Item("per_telefono")
                If Not IsDBNull(reader.Item("per_horasfijas")) Then fBuscarPersonaLegajo.HorasFijas = reader.Item("per_horasfijas")
                If Not IsDBNull(reader.Item("per_clave_reloj")) Then fBuscarPersonaLegajo.ClaveReloj = reader.Item("per_clave_reloj")
                If Not IsDBNull(reader.Item("per_mail")) Then fBuscarPersonaLegajo.Mail = reader.Item("per_mail")
                ' The pendrive PIN, face templates, face lengths and cuil use the same fallbacks
                ' ("" or -1) as in fBuscarPersonaIdEnroll.
                If Not IsDBNull(reader.Item("per_pin_pendrive")) Then fBuscarPersonaLegajo.pinPerDrive = reader.Item("per_pin_pendrive") Else fBuscarPersonaLegajo.pinPerDrive = -1
                If Not IsDBNull(reader.Item("per_tmpface")) Then fBuscarPersonaLegajo.sFaceTmp = reader.Item("per_tmpface") Else fBuscarPersonaLegajo.sFaceTmp = ""
                If Not IsDBNull(reader.Item("per_lenface")) Then fBuscarPersonaLegajo.iFaceLen = reader.Item("per_lenface") Else fBuscarPersonaLegajo.iFaceLen = -1
                If Not IsDBNull(reader.Item("per_tmpface_vl")) Then fBuscarPersonaLegajo.sFaceTmpVL = reader.Item("per_tmpface_vl") Else fBuscarPersonaLegajo.sFaceTmpVL = ""
                If Not IsDBNull(reader.Item("per_lenface_vl")) Then fBuscarPersonaLegajo.iFaceLenVL = reader.Item("per_lenface_vl") Else fBuscarPersonaLegajo.iFaceLenVL = -1

                If Not IsDBNull(reader.Item("per_tmpface_fc")) Then fBuscarPersonaLegajo.sFaceTmpFC = reader.Item("per_tmpface_fc") Else fBuscarPersonaLegajo.sFaceTmpFC = ""
                If Not IsDBNull(reader.Item("per_lenface_fc")) Then fBuscarPersonaLegajo.iFaceLenFC = reader.Item("per_lenface_fc") Else fBuscarPersonaLegajo.iFaceLenFC = -1
                If Not IsDBNull(reader.Item("per_cuil")) Then fBuscarPersonaLegajo.cuil = reader.Item("per_cuil") Else fBuscarPersonaLegajo.cuil = ""
            End While
            reader.Close()
            End Using
        Catch ex As Exception
            ' On failure the message box is shown and the partly built persona is returned, with
            ' the same caption text as the first function.
            MessageBox.Show(ex.Message, "Error en funcion fBuscarPersonaIdEnroll", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Function

End Module
