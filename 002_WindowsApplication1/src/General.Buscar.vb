' Loads single records by numeric id into in-memory objects: a report template, an access
' schedule, an access, an access profile and a person. Each function opens the connection only if
' it is closed and leaves it open for the caller, runs a SELECT with the id appended, and copies
' the reader's columns into a new object. When several rows match, later rows overwrite earlier
' ones; when none match, the object keeps its starting values. Errors go to a message box and the
' object is still returned. The schedule, access and profile loaders also copy an Operacion value
' from the shared objects General.oHorario, General.oAcceso and oPerfilAcceso.
Imports System.Data.OleDb



Partial Module General


    '======================================================
    '       General.vb  (basicas)
    '       Modulos y rutinas de uso general
    '


#Region "Buscar Plantilla de reporte"
    ''' <summary>
    ''' Returns a cFiltroReporte for the template with the given id. An id of -1 skips the database
    ''' entirely and returns the initialized filter with idPlantilla -1.
    ''' </summary>
    Public Function fBuscarPlantilla(ByVal id As Long, ByVal oCNX As OleDbConnection) As cFiltroReporte
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        Dim oFiltro As New cFiltroReporte

        ' Inicializar runs before any assignment, so every field the query does not overwrite
        ' keeps its initialized value.
        oFiltro.Inicializar()

        ' idPlantilla stays -1 unless a row is actually read. For example, an id that matches no
        ' row returns the filter with -1, so callers can tell that the template was not found.
        oFiltro.idPlantilla = -1
        If id <> -1 Then
            Try
                cmd.Connection = oCNX
                ' Only a closed connection is opened here, and it is never closed in this
                ' function, so a connection the caller already opened stays usable afterwards.
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                ' The id is a Long, so the concatenated text is a plain number, for example
                ' "...where idPlantilla = 12".
                cmd.CommandText = "Select * " & _
                            "from reportesPlantillas where idPlantilla = " & id
                dr = cmd.ExecuteReader
                While dr.Read
                    '   cargo los datos grales
                    oFiltro.idPlantilla = id
                    oFiltro.plantilla = dr.Item("plantilla")
                    oFiltro.Persona = dr.Item("persona")
                    oFiltro.apellido = dr.Item("apellido")
                    oFiltro.Nombre = dr.Item("nombre")
                    oFiltro.Agrupacion1 = dr.Item("Agrupacion1")
                    oFiltro.Agrupacion2 = dr.Item("Agrupacion2")
                    oFiltro.Agrupacion3 = dr.Item("Agrupacion3")
                    oFiltro.Categoria = dr.Item("categoria")
                    oFiltro.AgrupadoPor = dr.Item("AgrupadoPor")
                    oFiltro.Orden = dr.Item("orden")

                    ' Flag columns hold text. Only the exact value "S" maps to True; any other
                    ' value, such as "N", gives False. The same pattern repeats for every Boolean
                    ' option below.
                    If dr.Item("hojaLetter") = "S" Then
                        oFiltro.HojaLetter = True
                    Else
                        oFiltro.HojaLetter = False
                    End If
                    If dr.Item("saltoPagina") = "S" Then
                        oFiltro.SaltoPagina = True
                    Else
                        oFiltro.SaltoPagina = False
                    End If
                    If dr.Item("personasConfichadas") = "S" Then
                        oFiltro.personasConFichadas = True
                    Else
                        oFiltro.personasConFichadas = False
                    End If
                    If dr.Item("personasConHorario") = "S" Then
                        oFiltro.personasConHorario = True
                    Else
                        oFiltro.personasConHorario = False
                    End If

                    ' These three values are copied as stored, without conversion, unlike the "S"
                    ' flags around them.
                    oFiltro.FaltaJustificar = dr.Item("faltaJustificar")
                    oFiltro.Justificacion = dr.Item("justificacion")
                    oFiltro.Anormalidad = dr.Item("anormalidad")

                    If dr.Item("formatoSimple") = "S" Then
                        oFiltro.FormatoSimple = True
                    Else
                        oFiltro.FormatoSimple = False
                    End If
                    If dr.Item("formatoAsisPro") = "S" Then
                        oFiltro.FormatoAsisPro = True
                    Else
                        oFiltro.FormatoAsisPro = False
                    End If
                    If dr.Item("resHoInfHelio") = "S" Then
                        oFiltro.ResHoInfHelio = True
                    Else
                        oFiltro.ResHoInfHelio = False
                    End If
                    If dr.Item("resHoInfReducido") = "S" Then
                        oFiltro.ResHoInfReducido = True
                    Else
                        oFiltro.ResHoInfReducido = False
                    End If

                    oFiltro.FormatoExpo = dr.Item("formatoExpo")
                    oFiltro.FormatoHoras = dr.Item("formatoHoras")
                    If dr.Item("fichaInfNoc") = "S" Then
                        oFiltro.FichaInfNoc = True
                    Else
                        oFiltro.FichaInfNoc = False
                    End If
                    If dr.Item("fichaInfPausas") = "S" Then
                        oFiltro.FichaInfPausas = True
                    Else
                        oFiltro.FichaInfPausas = False
                    End If

                    If dr.Item("totalParcial") = "S" Then
                        oFiltro.TotalParcial = True
                    Else
                        oFiltro.TotalParcial = False
                    End If

                    ' ArchivoExpo is copied as a raw value, while expoArchivo just below is an "S"
                    ' flag. The two columns differ only in word order, so keep them apart when
                    ' editing.
                    oFiltro.ArchivoExpo = dr.Item("ArchivoExpo")

                    If dr.Item("expoArchivo") = "S" Then
                        oFiltro.ExpoArchivo = True
                    Else
                        oFiltro.ExpoArchivo = False
                    End If
                    If dr.Item("expoPantalla") = "S" Then
                        oFiltro.ExpoPantalla = True
                    Else
                        oFiltro.ExpoPantalla = False
                    End If
                    If dr.Item("agruparExpo") = "S" Then
                        oFiltro.AgruparExpo = True
                    Else
                        oFiltro.AgruparExpo = False
                    End If
                    oFiltro.EmpresaVisita = dr.Item("empresaVisita")
                    oFiltro.Registrador = dr.Item("registrador")
                    oFiltro.TipoEvento = dr.Item("tipoEvento")
                    oFiltro.TipoExpo = dr.Item("tipoExpo")
                    oFiltro.TipoPersona = dr.Item("tipoPersona")
                    oFiltro.TipoReporte = dr.Item("tipoReporte")
                    oFiltro.Visitado = dr.Item("visitado")
                End While
                ' The reader is closed on the success path here, and on the failure path in the
                ' Catch, so a later command can use the same connection.
                dr.Close()

            Catch ex As Exception
                ' Errors are only shown to the user. The filter is still returned, possibly half
                ' filled, with idPlantilla set back to -1.
                If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
                ' Resetting to -1 makes a failed read look the same as a template that was not
                ' found, even if some fields were already filled.
                oFiltro.idPlantilla = -1
                MessageBox.Show("buscar datos de plantilla reporte  " & ex.Message)
            End Try
        End If
        Return oFiltro
    End Function
#End Region
#Region "Buscar Datos Horario Accesos"
    '============================================================
    '   BuscarDatosHorarioAccesos
    '
    Public Function fBuscarDatosHorarioAccesos(ByVal id As Long, _
                                            ByVal oCNX As OleDbConnection) As cHorarioAccesos
        '
        Dim cmd As New OleDbCommand
        ' Unlike the other loaders, this reader is not initialized, and no Inicializar call is
        ' made on the new cHorarioAccesos.
        Dim dr As OleDbDataReader
        Dim oHorario As New cHorarioAccesos
        ' -1 marks "not found". It is replaced by the requested id only when a row from
        ' accesoshorarios is read.
        oHorario.idHorario = -1
        ' An id of -1 returns the empty schedule without touching the connection.
        If id <> -1 Then
            Try
                cmd.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                cmd.CommandText = "Select * " & _
                            "from accesoshorarios where idhorario = " & id
                dr = cmd.ExecuteReader
                While dr.Read
                    '   cargo los datos grales
                    oHorario.idHorario = id
                    oHorario.Codigo = dr.Item("horacc_codigo")
                    oHorario.Descripcion = dr.Item("horacc_descripcion")
                    ' The seven day columns and the from/until times are copied unconverted, so
                    ' the cHorarioAccesos properties must accept whatever types the columns hold.
                    oHorario.Lunes = dr.Item("horacc_lunes")
                    oHorario.Martes = dr.Item("horacc_Martes")
                    oHorario.Miercoles = dr.Item("horacc_Miercoles")
                    oHorario.Jueves = dr.Item("horacc_Jueves")
                    oHorario.Viernes = dr.Item("horacc_viernes")
                    oHorario.Sabado = dr.Item("horacc_sabado")
                    oHorario.Domingo = dr.Item("horacc_domingo")
                    oHorario.HoraDesde = dr.Item("horacc_desde")
                    oHorario.HoraHasta = dr.Item("horacc_hasta")
                    ' A freshly loaded schedule is marked as unchanged.
                    oHorario.Cambio = False
                End While
                dr.Close()
                ' Operacion comes from the shared General.oHorario, not from the database. It is
                ' set only when both the query and the read succeed; an exception skips it.
                oHorario.Operacion = General.oHorario.Operacion
            Catch ex As Exception
                MessageBox.Show("buscar datos horario accesos  " & ex.Message)
            End Try
        End If
        Return oHorario
    End Function
#End Region


#Region "Buscar Datos Acceso"
    '============================================================
    '   BuscarDatosAcceso
    '
    Public Function fBuscarDatosAcceso(ByVal id As Long, _
                                            ByVal oCNX As OleDbConnection) As cAcceso
        '
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        ' There is no -1 guard here: the query runs for any id, including -1.
        Dim oAcceso As New cAcceso

        ' Inicializar prepares the object before loading, so an id with no matching row returns
        ' the initialized cAcceso.
        oAcceso.Inicializar()

        Try
            cmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            cmd.CommandText = "Select * " & _
                        "from accesosaccesos  where idacceso = " & id
            dr = cmd.ExecuteReader
            While dr.Read
                oAcceso.idAcceso = id
                ' Null description and code columns become empty strings instead of DBNull, so
                ' callers can treat them as text.
                If Not IsDBNull(dr.Item("acc_descripcion")) Then
                    oAcceso.Descripcion = dr.Item("acc_descripcion")
                Else
                    oAcceso.Descripcion = ""
                End If
                If Not IsDBNull(dr.Item("acc_codigo")) Then
                    oAcceso.Codigo = dr.Item("acc_codigo")
                Else
                    oAcceso.Codigo = ""
                End If
            End While
            ' This reader must be closed before the same command runs the registradores query,
            ' because the connection cannot serve a second reader while the first one is open.
            dr.Close()
            ' Operacion is copied from General.oAcceso whether or not a row was found.
            oAcceso.Operacion = General.oAcceso.Operacion
            ' When the first query found a row, idAcceso equals the requested id. So, for example,
            ' id 5 loads its registradores, while id 0 or -1 skips the second query.
            If oAcceso.idAcceso >= 1 Then
                ' The subquery goes through the link table rel_acceso_registradores. Every
                ' registrador whose idreloj is linked to this access is returned once, even if the
                ' link table repeats the pair.
                cmd.CommandText = "Select * from registradores where idreloj in (select idReloj from rel_acceso_registradores where idAcceso = " & id & ")"
                dr = cmd.ExecuteReader
                While dr.Read

                    ' A new cRegistrador is created for each row, so every list entry is a
                    ' separate object holding idreloj and rel_descripcion.
                    Dim oRegistrador As New cRegistrador
                    oRegistrador.IDRegistrador = dr.Item("idreloj")
                    oRegistrador.Descripcion = dr.Item("rel_descripcion")
                    oAcceso.ListaRegistradores.Add(oRegistrador)

                End While
                dr.Close()
            End If

        Catch ex As Exception
            ' Either of the two readers may be open when an error occurs. Closing it here keeps
            ' the connection usable for the caller.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            MessageBox.Show("Error en rutina pBuscarDatosAcceso  " & ex.Message)
        End Try
        Return oAcceso
    End Function
#End Region

#Region "Buscar Datos Perfil Acceso"
    '============================================================
    '   pBuscarDatosPerfilAcceso
    '
    Public Function fBuscarDatosPerfilAcceso(ByVal id As Long, _
                                            ByVal oCNX As OleDbConnection) As cPerfilAcceso

        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        Dim oPerfil As New cPerfilAcceso

        ' Initialization happens before idPerfil is forced to -1, so -1 wins over whatever
        ' Inicializar sets.
        oPerfil.Inicializar()

        oPerfil.idPerfil = -1
        Try
            cmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            cmd.CommandText = "Select * " & _
                        "from accesosperfiles  where idperfil  = " & id
            dr = cmd.ExecuteReader
            While dr.Read
                ' Unlike the other loaders, the id is read from the idperfil column rather than
                ' copied from the argument. The result is the same value, since the WHERE clause
                ' matched it.
                oPerfil.idPerfil = dr.Item("idperfil")
                oPerfil.Descripcion = dr.Item("per_descripcion")
            End While
            dr.Close()
            '   buscar el detalle
            cmd.CommandText = "Select * " & _
                "from accesosrelperfilregistradoreshorarios  where idperfil= " & id
            dr = cmd.ExecuteReader
            While dr.Read
                ' Each row of the link table becomes one detail: a reloj with its two horario ids,
                ' idhorario1 and idhorario2. These are copied unconverted.
                Dim oDetalle As New cPerfilAccesoDetalle
                oDetalle.IdReloj = dr.Item("idreloj")
                oDetalle.IdHorario1 = dr.Item("idhorario1")
                oDetalle.Idhorario2 = dr.Item("idhorario2")
                oPerfil.ListaDetalle.Add(oDetalle)
            End While
            dr.Close()
            ' Operacion is copied from oPerfilAcceso, and only after both readers succeed.
            oPerfil.Operacion = oPerfilAcceso.Operacion
        Catch ex As Exception
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            ' Including cmd.CommandText shows which of the two queries failed, because the command
            ' is reused for both.
            MessageBox.Show("Se ha producido error: " & ex.Message & _
                            ". cmd: " & cmd.CommandText, "fBuscarDatosPerfilAcceso", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        Return oPerfil
    End Function
#End Region

#Region "Buscar Persona"

    ''' <summary>
    ''' Builds a persona from the personas row with the given idpersona. The query runs for any ID,
    ''' and an ID with no match returns the object exactly as Inicializar left it.
    ''' </summary>
    Public Function fBuscarPersona(ByVal ID As Long, ByVal cnx As OleDbConnection) As persona

        '       Devuelve un objeto tipo persona con los datos de la tabla personas
        '       de la persona segun su codigo (idPersona)
        '

        Dim oPersona As New persona
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader = Nothing

        oPersona.Inicializar()
        ' The command text is built before the Try, but the connection is opened inside it, so a
        ' failed Open is caught and reported like a read error.
        cmd.Connection = cnx
        cmd.CommandText = "select * from personas where idpersona = " & ID
        Try
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If
            dr = cmd.ExecuteReader
            While dr.Read
                ' IDPersona is set only when a row exists, so its value after the call shows
                ' whether the person was found.
                oPersona.IDPersona = dr.Item("idpersona")
                ' per_agrupacion1 is the one column copied without a DBNull check.
                oPersona.Agrupacion1 = dr.Item("per_agrupacion1")
                ' Fields checked without an Else keep their Inicializar values when the column is
                ' null. Fields with an Else get an explicit default instead.
                If Not IsDBNull(dr.Item("per_agrupacion2")) Then
                    oPersona.Agrupacion2 = dr.Item("per_agrupacion2")
                End If
                If Not IsDBNull(dr.Item("per_agrupacion3")) Then
                    oPersona.Agrupacion3 = dr.Item("per_agrupacion3")
                End If
                If Not IsDBNull(dr.Item("per_apellido")) Then
                    oPersona.Apellido = dr.Item("per_apellido")
                End If
                If Not IsDBNull(dr.Item("per_nombre")) Then
                    oPersona.Nombre = dr.Item("per_nombre")
                End If
                If Not IsDBNull(dr.Item("per_categoria")) Then
                    oPersona.Categoria = dr.Item("per_categoria")
                End If
                ' per_extras is read twice. The later assignment, which defaults to "N" on null,
                ' is the one that finally holds.
                If Not IsDBNull(dr.Item("per_extras")) Then
                    oPersona.Extras = dr.Item("per_extras")
                End If
                If Not IsDBNull(dr.Item("per_fecha_alta")) Then
                    oPersona.FechaAlta = dr.Item("per_fecha_alta")
                End If
                If Not IsDBNull(dr.Item("per_fecha_baja")) Then
                    oPersona.FechaBaja = dr.Item("per_fecha_baja")
                End If
                If Not IsDBNull(dr.Item("per_horario")) Then
                    oPersona.Horario = dr.Item("per_horario")
                End If
                ' A null per_numero becomes 0.
                If Not IsDBNull(dr.Item("per_numero")) Then
                    oPersona.IDEnroll = dr.Item("per_numero")
                Else
                    oPersona.IDEnroll = 0
                End If
                If Not IsDBNull(dr.Item("per_legajo")) Then
                    oPersona.Legajo = dr.Item("per_legajo")
                End If
                If Not IsDBNull(dr.Item("per_nombre_corto")) Then
                    oPersona.NombreCorto = dr.Item("per_nombre_corto")
                End If
                ' Text flags default to "N" when null, the same default used for per_extras and
                ' per_sabado_ingles below.
                If Not IsDBNull(dr.Item("per_primera_ultima")) Then
                    oPersona.PrimeraUltima = dr.Item("per_primera_ultima")
                Else
                    oPersona.PrimeraUltima = "N"
                End If
                If Not IsDBNull(dr.Item("per_tarjeta")) Then
                    oPersona.Tarjeta = dr.Item("per_tarjeta")
                End If
                If Not IsDBNull(dr.Item("per_extras")) Then
                    oPersona.Extras = dr.Item("per_extras")
                Else
                    oPersona.Extras = "N"
                End If
                If Not IsDBNull(dr.Item("per_sabado_ingles")) Then
                    oPersona.SabadoIngles = dr.Item("per_sabado_ingles")
                Else
                    oPersona.SabadoIngles = "N"
                End If
                If Not IsDBNull(dr.Item("per_inicio_rotacion")) Then
                    oPersona.InicioRotacion = dr.Item("per_inicio_rotacion")
                Else
                    oPersona.InicioRotacion = ""
                End If

                ' -1 marks "no profile assigned", matching the -1 that fBuscarDatosPerfilAcceso
                ' returns for a profile that was not found.
                If Not IsDBNull(dr.Item("per_idperfil")) Then
                    oPersona.idPerfil = dr.Item("per_idperfil")
                Else
                    oPersona.idPerfil = -1
                End If
                ' Numeric type and privilege default to 0 when null, while per_destino just below
                ' defaults to -1.
                If Not IsDBNull(dr.Item("per_tipo_persona")) Then
                    oPersona.TipoPersona = dr.Item("per_tipo_persona")
                Else
                    oPersona.TipoPersona = 0
                End If

                If Not IsDBNull(dr.Item("per_privilegio_reloj")) Then
                    oPersona.PrivilegioReloj = dr.Item("per_privilegio_reloj")
                Else
                    oPersona.PrivilegioReloj = 0
                End If

                If Not IsDBNull(dr.Item("per_destino")) Then
                    oPersona.Destino = dr.Item("per_destino")
                Else
                    oPersona.Destino = -1
                End If
                If Not IsDBNull(dr.Item("per_empresa_visita")) Then
                    oPersona.EmpresaVisita = dr.Item("per_empresa_visita")
                Else
                    oPersona.EmpresaVisita = ""
                End If
                If Not IsDBNull(dr.Item("per_vencimiento1")) Then
                    oPersona.VencimientoTarjeta = dr.Item("per_vencimiento1")
                End If
                If Not IsDBNull(dr.Item("per_vencimiento2")) Then
                    oPersona.VencimientoVarios = dr.Item("per_vencimiento2")
                End If
                If Not IsDBNull(dr.Item("per_fechanacimiento")) Then
                    oPersona.FechaNacimiento = dr.Item("per_fechanacimiento")
                End If
                If Not IsDBNull(dr.Item("per_direccion")) Then
                    oPersona.Direccion = dr.Item("per_direccion")
                End If
                If Not IsDBNull(dr.Item("per_telefono")) Then
                    oPersona.telefono = dr.Item("per_telefono")
                End If
                If Not IsDBNull(dr.Item("per_horasfijas")) Then
                    oPersona.HorasFijas = dr.Item("per_horasfijas")
                End If
                If Not IsDBNull(dr.Item("per_clave_reloj")) Then
                    oPersona.ClaveReloj = dr.Item("per_clave_reloj")
                End If
                If Not IsDBNull(dr.Item("per_mail")) Then
                    oPersona.Mail = dr.Item("per_mail")
                End If
                ' A null per_pin_pendrive becomes -1.
                If Not IsDBNull(dr.Item("per_pin_pendrive")) Then
                    oPersona.pinPerDrive = dr.Item("per_pin_pendrive")
                Else
                    oPersona.pinPerDrive = -1
                End If
                ' ---agregado el 13.09.2017
                If Not IsDBNull(dr.Item("per_tmpface")) Then
                    ' Each face template is paired with a length. A null template gives "" and a
                    ' null length gives -1, so a person without face data ends with "" and -1 for
                    ' each of the three pairs.
                    oPersona.sFaceTmp = dr.Item("per_tmpface")
                Else
                    oPersona.sFaceTmp = ""
                End If
                If Not IsDBNull(dr.Item("per_lenface")) Then
                    oPersona.iFaceLen = dr.Item("per_lenface")
                Else
                    oPersona.iFaceLen = -1
                End If
                ' ---agregado el 21.11.2017
                If Not IsDBNull(dr.Item("per_tmpface_vl")) Then
                    oPersona.sFaceTmpVL = dr.Item("per_tmpface_vl")
                Else
                    oPersona.sFaceTmpVL = ""
                End If
                If Not IsDBNull(dr.Item("per_lenface_vl")) Then
                    oPersona.iFaceLenVL = dr.Item("per_lenface_vl")
                Else
                    oPersona.iFaceLenVL = -1
                End If
                ' ---agregado el 01.junio.2018
                If Not IsDBNull(dr.Item("per_tmpface_fc")) Then
                    oPersona.sFaceTmpFC = dr.Item("per_tmpface_fc")
                Else
                    oPersona.sFaceTmpFC = ""
                End If
                If Not IsDBNull(dr.Item("per_lenface_fc")) Then
                    oPersona.iFaceLenFC = dr.Item("per_lenface_fc")
                Else
                    oPersona.iFaceLenFC = -1
                End If
                ' CUIL Columna en tabla Personas
                If Not IsDBNull(dr.Item("per_cuil")) Then
                    ' A null per_cuil becomes an empty string.
                    oPersona.cuil = dr.Item("per_cuil")
                Else
                    oPersona.cuil = ""
                End If
            End While
            ' The reader is closed before returning, on both the success and the error path, and
            ' the connection stays open for the caller.
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            MessageBox.Show(ex.Message, "Error en funcion BuscarPersona", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return oPersona

    End Function
#End Region


End Module
