' Reads a semicolon-separated person file named in the sync configuration and checks each line as
' an add (A), update (M) or delete (B). Valid lines are written to the personas tables, recorded
' in an audit entry, and turned into card commands queued for the time clocks. All of this happens
' in one pass of pSincronizarPersonas over the shared connection oCNX, using module-level state
' such as oCfgSincro, oAsistenciaCFG, oUsuarioLogueado, oRegistrador and oHorarioAccesos. Every
' line is written to a timestamped log, rejected lines also go to a matching error log, and
' oCfgSincro.huboDescartes is set whenever a line or the file itself is rejected. After the pass,
' the processed file is archived and deleted, the last-sync date and hour are stored, and both
' logs are copied over fixed "ultima" files.
Imports System.IO
Imports System.Data.OleDb

Partial Module General

#Region "Sincronizacion Personas"

    ''' <summary>
    ''' Runs one full synchronization in a fixed order: open the logs first so every later failure
    ''' can be written, then the connection, then the source file. A connection failure jumps
    ''' straight to cerrar, which skips both the file and the last-sync update. A validation failure
    ''' writes the line to both logs, sets huboDescartes and moves on with Continue While, so a
    ''' rejected line never reaches the database writes, the audit or the clock commands.
    ''' </summary>
    Public Sub pSincronizarPersonas()
        ' Reused for every line. Inicializar at the top of the loop clears what the previous line
        ' set, so a field the current line leaves untouched keeps its reset value rather than a
        ' value from an earlier line. An example is Categoria when its column is empty on an
        ' update.
        Dim oPersonaNUEVA As New persona
        ' Holds the stored person for M and B lines, found by legajo. Its IDEnroll and idPerfil
        ' decide which card removals and additions are queued after the database change.
        Dim oPersonaOLD As New persona
        Dim srLECTURA As StreamReader
        Dim srLOG, srLOGERROR As StreamWriter
        Dim lineaRegistro As String
        Dim lineaRegistroArray As String()
        ' Paso names the step in progress. It is appended to the exception messages, so a caught
        ' error shows the field or stage where processing stopped.
        Dim sArchivoLOG, sArchivoLOGERROR, sFechaHora, sTipoOperacion, Paso As String
        Dim iCantCampos As Int32
        ' ret receives the code returned by the add or update. registro counts lines read,
        ' starting at 1, and appears in every per-line log entry.
        Dim ret, registro As Int32
        Dim sDesCat, sDesGrp1, sDesPer, sDesHor As String
        Dim oAuditoria As New cAuditoria
        ' oCmd runs the deletes, the profile-to-clock queries and the last-sync update, while
        ' oCmdCOM only inserts into comandos. The inserts need their own command because oCmd's
        ' reader is still open while they run.
        Dim oCmd As New OleDbCommand
        Dim oCmdCOM As New OleDbCommand
        Dim oReader As OleDbDataReader
        Dim sComando As String = ""

        Paso = "inicio"

        ''otros
        sTipoOperacion = "" ' A=ALTA  M=MODIFICACION B=BAJA

        ''set de variables para archivo de log
        sArchivoLOG = ""
        Paso = "Abriendo archivo log"
        ' Builds a stamp shaped "YYYY-MM-DD_HH-mm" with zero-padded parts: month 3 and minute 5
        ' become "03" and "05". The same stamp names the main log, the error log and the archived
        ' copy of the source file, so two runs in the same minute produce identical names.
        sFechaHora = Now.Year.ToString & "-" & Format(Now.Month, "00") & "-" & Format(Now.Day, "00") & "_" & Format(Now.Hour, "00") & "-" & Format(Now.Minute, "00")
        ' The logs live in a logs folder beside the executable. The next line creates that folder
        ' if needed, before either writer opens a file in it.
        sArchivoLOG = My.Application.Info.DirectoryPath & "\logs\sincro-" & sFechaHora & ".log"

        'creao directorio de logs de si no existe
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\logs\") Then Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\logs\")

        ' A StreamWriter built from a path creates the file or overwrites an existing one. Both
        ' writers stay open until cerrar so the last-sync handler can still write to the main log.
        srLOG = New StreamWriter(sArchivoLOG)
        srLOG.WriteLine(Now & " - Comienza proceso de sincronizacion")
        srLOG.WriteLine("       > archivo origen = " & oCfgSincro.sArchivo)

        'Abro archivo LOG de Errores
        Paso = "Abriendo archivo log de errores"
        sArchivoLOGERROR = My.Application.Info.DirectoryPath & "\logs\sincro-" & sFechaHora & "-ERROR.log"
        ' The error log gets the same header so it can be read on its own. Each rejected line is
        ' written to it in full before the reason.
        srLOGERROR = New StreamWriter(sArchivoLOGERROR)
        srLOGERROR.WriteLine(Now & " - Comienza proceso de sincronizacion")
        srLOGERROR.WriteLine("       > archivo origen = " & oCfgSincro.sArchivo)

        ''abrir cnx a BD
        Try
            Paso = "Abriendo conexion a la base de datos"
            ' Both commands share the module-level connection oCNX. It is opened only when closed,
            ' and this method never closes it.
            oCmdCOM.Connection = oCNX
            oCmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()

        Catch ex As Exception
            srLOG.WriteLine("Error al abrir la conexion a la base de datos. Error: " & ex.Message & " / " & Paso)
            ' Jumping to cerrar leaves the source file in place for a later run and does not touch
            ' the last-sync date or hour.
            GoTo cerrar
        End Try

        ''existe archivo de origen
        If File.Exists(oCfgSincro.sArchivo) Then

            ' The reader is opened only when the file exists. It is closed after the loop, or in
            ' the Catch if the loop throws.
            srLECTURA = New StreamReader(oCfgSincro.sArchivo)

            ''buscar descripciones default para datos de altas
            sDesCat = fBuscarDescripcion("Select cat_descripcion As DESCRIPCION from categorias where idCategoria = 1", oCNX)
            sDesGrp1 = fBuscarDescripcion("Select agrup1_descripcion As DESCRIPCION from agrupacion1 where idAgrupacion1 = 1", oCNX)
            sDesPer = fBuscarDescripcion("Select per_descripcion As DESCRIPCION from accesosperfiles where idperfil = 1", oCNX)
            sDesHor = fBuscarDescripcion("Select hor_descripcion As DESCRIPCION from horarios where idhorario = 1", oCNX)

            registro = 0

            ' Reset before the loop so the flag reflects only this run's rejections.
            oCfgSincro.huboDescartes = False

            Try
                ''posiciono en el inicio del archivo para tomar registro por registro
                While Not srLECTURA.EndOfStream
                    ' The count advances before any check, so rejected lines still consume a
                    ' number and the log numbering matches the physical lines of the file.
                    registro += 1
                    ' The line is then split on ";" with no quoting, so a semicolon inside a value
                    ' shifts every later column. The number of fields must lie between cptoReales
                    ' and cptoVTarde inclusive; otherwise the whole line is rejected by the Else
                    ' at the end of the loop body, before any column is read.
                    oPersonaNUEVA.Inicializar()
                    ' An add has no stored person, so none may remain from an earlier M or B line.
                    oPersonaOLD.Inicializar()
                    ''en cada vuelta declarar esto en cero
                    iCantCampos = 0
                    ''toma registro por registro del archivo de texto
                    lineaRegistro = srLECTURA.ReadLine
                    'Loguear linea enterra
                    srLOG.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)

                    ''manda a arreglo de datos los campos separados por punto y coma
                    lineaRegistroArray = Split(lineaRegistro, ";")

                    ''declara iCant... para validar que el archivo tenga todos los campos establecidos.
                    iCantCampos = lineaRegistroArray.Length

                    ''cant de campos minimo requerido
                    If iCantCampos >= cptoReales And iCantCampos <= cptoVTarde Then

                        ''determina tipo de operacion
                        sTipoOperacion = lineaRegistroArray(0)

                        ' The comparison is exact and case-sensitive, so "a" or "A " with a
                        ' trailing space is rejected. The Select Case further down switches on
                        ' lineaRegistroArray(0), which holds this same validated letter.
                        If sTipoOperacion <> "A" And sTipoOperacion <> "M" And sTipoOperacion <> "B" Then
                            srLOG.WriteLine(" > > > > > Error operacion desconocida = " & lineaRegistroArray(0))
                            srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                            srLOGERROR.WriteLine(" > > > > > Error operacion desconocida = " & lineaRegistroArray(0))
                            oCfgSincro.huboDescartes = True
                            Continue While
                        End If

                        'legajo -obligatorio

                        Paso = "legajo"
                        ' The legajo is required for every operation, including B, because it is
                        ' the key used to find the stored person for updates and deletions.
                        If lineaRegistroArray(1) = "" Then
                            srLOG.WriteLine(" > > > > > Error de legajo, este dato no puede ser nulo.")
                            srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                            srLOGERROR.WriteLine(" > > > > > Error de legajo, este dato no puede ser nulo.")
                            oCfgSincro.huboDescartes = True
                            Continue While
                        ElseIf lineaRegistroArray(1).Length > oAsistenciaCFG.DigitosLegajo Then
                            srLOG.WriteLine(" > > > > > Error de legajo, la longitud es mayor a los digitos del sistema.")
                            srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                            srLOGERROR.WriteLine(" > > > > > Error de legajo, la longitud es mayor a los digitos del sistema.")
                            oCfgSincro.huboDescartes = True
                            Continue While
                        Else
                            oPersonaNUEVA.Legajo = Funciones.fCompletarDigitosLegajo(lineaRegistroArray(1), oAsistenciaCFG.DigitosLegajo)
                        End If

                        'idEnroll - NO obligatorio

                        Paso = "idEnroll"
                        ' idEnroll is not checked here. Duplicates come back from the add or
                        ' update as -4. An empty one is stored as -1, no Id Fichada.
                        If lineaRegistroArray(2) <> "" Then
                            oPersonaNUEVA.IDEnroll = lineaRegistroArray(2)
                        Else
                            ' -1 marks a person without an id. The card-command steps below
                            ' require IDEnroll > 0, so such a person gets no clock commands
                            ' queued.
                            oPersonaNUEVA.IDEnroll = -1
                        End If

                        ' apellido - obligatorio

                        Paso = "apellido"
                        ' An empty surname is allowed only on B lines, since a deletion needs
                        ' nothing but the legajo. Any value is trimmed and passed through
                        ' fSacarApostrofe before it is stored.
                        If lineaRegistroArray(3).Length <= 0 And sTipoOperacion <> "B" Then
                            srLOG.WriteLine(" > > > > > Apellido vacio, se descarta el registro")
                            srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                            srLOGERROR.WriteLine(" > > > > > Apellido vacio, se descarta el registro")
                            oCfgSincro.huboDescartes = True
                            Continue While
                        Else
                            oPersonaNUEVA.Apellido = fSacarApostrofe(Trim(lineaRegistroArray(3)))
                        End If

                        'Nombre - obligatorio

                        Paso = "nombre"
                        ' Same rule as the surname: required for A and M, optional for B.
                        If lineaRegistroArray(4).Length <= 0 And sTipoOperacion <> "B" Then
                            srLOG.WriteLine(" > > > > > Nombre vacio, se descarta el registro")
                            srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                            srLOGERROR.WriteLine(" > > > > > Nombre vacio, se descarta el registro")
                            oCfgSincro.huboDescartes = True
                            Continue While
                        Else
                            oPersonaNUEVA.Nombre = fSacarApostrofe(Trim(lineaRegistroArray(4)))
                        End If

                        'Categoria - No Obligatorio pero... si tiene dato...debe corresponder a uno existente.

                        Paso = "categoria"
                        ' Category, group 1, horario and perfil share one pattern. An empty column
                        ' gets id 1 only on an add with the relevant default flag set to "S";
                        ' otherwise the field keeps its reset value. A name is looked up, replaced
                        ' by 1 under the same add-with-default condition if not found, and the
                        ' line is rejected if the result is still -1 unless it is a deletion.
                        If lineaRegistroArray(5) = "" Then
                            If oCfgSincro.defaultAsistencia = "S" And sTipoOperacion = "A" Then
                                oPersonaNUEVA.Categoria = 1
                                srLOG.WriteLine(" > > > > > Categoria sin datos, se asigna por defecto:  " & sDesCat)
                            End If

                        Else
                            ' Single quotes in the value are doubled so the text stays one SQL
                            ' string literal. The match is on the exact description, so spelling
                            ' and spacing must agree with the stored name.
                            oPersonaNUEVA.Categoria = fBuscarID("select idCategoria as ID from categorias where cat_descripcion = '" & Replace(lineaRegistroArray(5), "'", "''") & "'", oCNX)

                            ' Worked case: an A line naming a category that does not exist, with
                            ' defaultAsistencia "S", gets category 1 and goes on. The same line
                            ' sent as M keeps -1 and is discarded by the next check, and as B it
                            ' passes with -1.
                            If oPersonaNUEVA.Categoria = -1 And oCfgSincro.defaultAsistencia = "S" And sTipoOperacion = "A" Then
                                oPersonaNUEVA.Categoria = 1
                                srLOG.WriteLine(" > > > > > Categoria invalida, se asigna por defecto: " & sDesCat)
                            End If

                            If oPersonaNUEVA.Categoria = -1 And sTipoOperacion <> "B" Then
                                srLOG.WriteLine(" > > > > > Categoria invalida, se descarta el registro")
                                srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                srLOGERROR.WriteLine(" > > > > > Categoria invalida, se descarta el registro")
                                oCfgSincro.huboDescartes = True
                                Continue While
                            End If

                        End If

                        'Agrupacion 1

                        Paso = "grupo 1"
                        ' Group 1 follows the same default-or-reject pattern as the category, also
                        ' governed by defaultAsistencia.
                        If lineaRegistroArray(6) = "" Then  ''si viene el dato

                            If oCfgSincro.defaultAsistencia = "S" And sTipoOperacion = "A" Then
                                oPersonaNUEVA.Agrupacion1 = 1
                                srLOG.WriteLine(" > > > > > Grupo 1 sin datos, se asigna por defecto: " & sDesGrp1)
                            End If
                        Else
                            ' Looked up by exact description with quotes doubled, as for the
                            ' category.
                            oPersonaNUEVA.Agrupacion1 = fBuscarID("select idagrupacion1 as ID from agrupacion1 where agrup1_descripcion = '" & Replace(lineaRegistroArray(6), "'", "''") & "'", oCNX)


                            If oPersonaNUEVA.Agrupacion1 = -1 And oCfgSincro.defaultAsistencia = "S" And sTipoOperacion = "A" Then
                                oPersonaNUEVA.Agrupacion1 = 1
                                srLOG.WriteLine(" > > > > > Grupo invalido, se asigna por defecto: " & sDesGrp1)
                            End If

                            ' Reached with -1 only when no default applied, that is on M lines, or
                            ' on A lines without the default flag.
                            If oPersonaNUEVA.Agrupacion1 = -1 And sTipoOperacion <> "B" Then
                                srLOG.WriteLine(" > > > > > Grupo invalido, se descarta el registro")
                                srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                srLOGERROR.WriteLine(" > > > > > Grupo invalido, se descarta el registro")
                                oCfgSincro.huboDescartes = True
                                Continue While
                            End If

                        End If

                        'Extras

                        Paso = "extras"
                        ' Only the length is checked here. A single character is stored as given
                        ' and an empty value becomes "N". From this field on, each field's Else
                        ' branch wraps all later steps, so a rejection anywhere leaves through
                        ' Continue While.
                        If lineaRegistroArray(7).Length > 1 Then
                            srLOG.WriteLine(" > > > > > HabExtras invalido, longitud > 1, debe ser S o N. Se descarta el registro")
                            srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                            srLOGERROR.WriteLine(" > > > > > HabExtras invalido, longitud > 1, debe ser S o N. Se descarta el registro")
                            oCfgSincro.huboDescartes = True
                            Continue While

                        Else

                            If lineaRegistroArray(7) <> "" Then
                                oPersonaNUEVA.Extras = lineaRegistroArray(7)
                            Else
                                oPersonaNUEVA.Extras = "N"
                            End If

                            'horario

                            Paso = "horario"
                            ' Horario is matched first by description and then by code, before the
                            ' same default-or-reject pattern used for the category.
                            If lineaRegistroArray(8) = "" Then
                                If oCfgSincro.defaultAsistencia = "S" And sTipoOperacion = "A" Then
                                    oPersonaNUEVA.Horario = 1
                                    srLOG.WriteLine(" > > > > > Horario sin datos, se asigna por defecto: " & sDesHor)
                                End If
                            Else
                                ''busco por descripcion
                                oPersonaNUEVA.Horario = fBuscarID("select idhorario as ID from horarios where hor_descripcion = '" & Replace(lineaRegistroArray(8), "'", "''") & "'", oCNX)

                                ''no la encontre por descripcion, busco por codigo
                                If oPersonaNUEVA.Horario = -1 Then
                                    ' Worked case: a column that matches no hor_descripcion but
                                    ' equals some hor_codigo resolves through this second lookup.
                                    ' Only when both lookups give -1 does the default or the
                                    ' rejection apply.
                                    oPersonaNUEVA.Horario = fBuscarID("select idhorario as ID from horarios where hor_codigo = '" & Replace(lineaRegistroArray(8), "'", "''") & "'", oCNX)
                                End If

                                If oPersonaNUEVA.Horario = -1 And oCfgSincro.defaultAsistencia = "S" And sTipoOperacion = "A" Then
                                    oPersonaNUEVA.Horario = 1
                                    srLOG.WriteLine(" > > > > > Horario invalido, se asigna por defecto: " & sDesHor)
                                End If

                                If oPersonaNUEVA.Horario = -1 And sTipoOperacion <> "B" Then
                                    srLOG.WriteLine(" > > > > > Horario invalido, se descarta el registro")
                                    srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                    srLOGERROR.WriteLine(" > > > > > Horario invalido, se descarta el registro")
                                    oCfgSincro.huboDescartes = True
                                    Continue While
                                End If

                            End If

                            'sabado ingles

                            Paso = "SI"
                            ' Same single-character rule as Extras: longer values reject the line
                            ' and an empty value becomes "N".
                            If lineaRegistroArray(9).Length > 1 Then
                                srLOG.WriteLine(" > > > > > SabadoIngles invalido, long > 1, debe ser S o N. Se descarta el registro")
                                srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                srLOGERROR.WriteLine(" > > > > > SabadoIngles invalido, long > 1, debe ser S o N. Se descarta el registro")
                                oCfgSincro.huboDescartes = True
                                Continue While

                            Else
                                If lineaRegistroArray(9) <> "" Then
                                    oPersonaNUEVA.SabadoIngles = lineaRegistroArray(9)
                                Else
                                    oPersonaNUEVA.SabadoIngles = "N"
                                End If

                                'Fecha Alta

                                Paso = "FA"
                                ' An empty start date on an add becomes today in YYYYMMDD form,
                                ' with Format padding each part, e.g. month 3 to "03". On M or B
                                ' an empty column leaves FechaAlta at its reset value.
                                If lineaRegistroArray(cptoPausa) = "" Then
                                    If sTipoOperacion = "A" Then
                                        oPersonaNUEVA.FechaAlta = Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00")
                                        srLOG.WriteLine(" > > > > > Fecha de alta vacio, se asigna por defecto: " & Mid(Now, 1, cptoPausa))

                                    End If
                                Else
                                    ' Only the slashes at positions 3 and 6 are checked, not the
                                    ' digits. The value is then reordered from DD/MM/YYYY to
                                    ' YYYYMMDD by taking characters 7 to 10, 4 to 5 and 1 to 2. On
                                    ' a B line a malformed date is skipped and processing
                                    ' continues.
                                    If Mid(lineaRegistroArray(cptoPausa), 3, 1) = "/" And Mid(lineaRegistroArray(cptoPausa), 6, 1) = "/" Then
                                        oPersonaNUEVA.FechaAlta = Mid(lineaRegistroArray(cptoPausa), 7, 4) & Mid(lineaRegistroArray(cptoPausa), 4, 2) & Mid(lineaRegistroArray(cptoPausa), 1, 2)
                                    Else
                                        If sTipoOperacion <> "B" Then
                                            srLOG.WriteLine(" > > > > > Formato fecha alta invalida, se descarta el registro")
                                            srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                            srLOGERROR.WriteLine(" > > > > > Formato fecha alta invalida, se descarta el registro")
                                            oCfgSincro.huboDescartes = True
                                            Continue While
                                        End If
                                    End If
                                End If

                                'Primera ultima

                                Paso = "PU"
                                ' PrimeraUltima is read from column cptoPausaExceso and follows
                                ' the same single-character rule, with "N" for an empty value.
                                If lineaRegistroArray(cptoPausaExceso).Length > 1 Then
                                    srLOG.WriteLine(" > > > > > PrimeraUltima invalido, longitud > 1, debe ser S o N. Se descarta el registro")
                                    srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                    srLOGERROR.WriteLine(" > > > > > PrimeraUltima invalido, longitud > 1, debe ser S o N. Se descarta el registro")
                                    oCfgSincro.huboDescartes = True
                                    Continue While

                                Else
                                    If lineaRegistroArray(cptoPausaExceso) <> "" Then
                                        oPersonaNUEVA.PrimeraUltima = lineaRegistroArray(cptoPausaExceso)
                                    Else
                                        oPersonaNUEVA.PrimeraUltima = "N"
                                    End If

                                    'tarjeta zk

                                    Paso = "tarZK"
                                    ' Tarjeta is only stored and audited, and 0 stands for no
                                    ' card. The clock commands below are built from IDEnroll
                                    ' instead.
                                    If lineaRegistroArray(12) <> "" Then
                                        oPersonaNUEVA.Tarjeta = lineaRegistroArray(12)
                                    Else
                                        oPersonaNUEVA.Tarjeta = 0
                                    End If

                                    'fecha baja

                                    Paso = "FB"
                                    ' The end date is optional, and an empty column leaves
                                    ' FechaBaja at its reset value. A filled column uses the same
                                    ' slash check and DD/MM/YYYY to YYYYMMDD reordering as the
                                    ' start date.
                                    If lineaRegistroArray(cptoAnticipada) <> "" Then
                                        If Mid(lineaRegistroArray(cptoAnticipada), 3, 1) = "/" And Mid(lineaRegistroArray(cptoAnticipada), 6, 1) = "/" Then
                                            If lineaRegistroArray(cptoAnticipada) <> "" Then
                                                oPersonaNUEVA.FechaBaja = Mid(lineaRegistroArray(cptoAnticipada), 7, 4) & Mid(lineaRegistroArray(cptoAnticipada), 4, 2) & Mid(lineaRegistroArray(cptoAnticipada), 1, 2)
                                            Else
                                                oPersonaNUEVA.FechaBaja = ""
                                            End If
                                        Else
                                            If sTipoOperacion <> "B" Then
                                                srLOG.WriteLine(" > > > > > Formato fecha baja invalida, se descarta el registro")
                                                srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                                srLOGERROR.WriteLine(" > > > > > Formato fecha baja invalida, se descarta el registro")
                                                oCfgSincro.huboDescartes = True
                                                Continue While
                                            End If
                                        End If
                                    End If

                                    'perfil

                                    Paso = "perfil"
                                    ' The access profile follows the shared default pattern, but
                                    ' its default depends on defaultAccesos rather than
                                    ' defaultAsistencia.
                                    If lineaRegistroArray(cptoAusencia) = "" Then
                                        If oCfgSincro.defaultAccesos = "S" And sTipoOperacion = "A" Then
                                            oPersonaNUEVA.idPerfil = 1
                                            srLOG.WriteLine(" > > > > > Falta perfil de accesos, se asigna por defecto: " & sDesPer)

                                        End If
                                    Else
                                        ' Looked up by exact profile description, with single
                                        ' quotes doubled.
                                        oPersonaNUEVA.idPerfil = fBuscarID("select idperfil as ID from accesosperfiles where per_descripcion = '" & Replace(lineaRegistroArray(cptoAusencia), "'", "''") & "'", oCNX)
                                        If oPersonaNUEVA.idPerfil = -1 And oCfgSincro.defaultAccesos = "S" And sTipoOperacion = "A" Then
                                            oPersonaNUEVA.idPerfil = 1
                                            srLOG.WriteLine(" > > > > > Perfil de accesos invalido, se asigna por defecto: " & sDesPer)
                                        End If

                                        If oPersonaNUEVA.idPerfil = -1 And sTipoOperacion <> "B" Then
                                            srLOG.WriteLine(" > > > > > Perfil de accesos invalido, se descarta el registro")
                                            srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                            srLOGERROR.WriteLine(" > > > > > Perfil de accesos invalido, se descarta el registro")
                                            oCfgSincro.huboDescartes = True
                                            Continue While
                                        End If
                                    End If

                                    'vencimiento

                                    Paso = "vencimiento"
                                    ' The card expiry is optional. An empty value is stored
                                    ' explicitly as an empty string, and a filled one uses the
                                    ' same date check and reordering.
                                    If lineaRegistroArray(cptoPosibles) <> "" Then
                                        If Mid(lineaRegistroArray(cptoPosibles), 3, 1) = "/" And Mid(lineaRegistroArray(cptoPosibles), 6, 1) = "/" Then
                                            oPersonaNUEVA.VencimientoTarjeta = Mid(lineaRegistroArray(cptoPosibles), 7, 4) & Mid(lineaRegistroArray(cptoPosibles), 4, 2) & Mid(lineaRegistroArray(cptoPosibles), 1, 2)
                                        Else
                                            ''solo seguir si no es baja
                                            If sTipoOperacion <> "B" Then
                                                srLOG.WriteLine(" > > > > > Formato fecha vencimiento invalida, se descarta el registro")
                                                srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                                srLOGERROR.WriteLine(" > > > > > Formato fecha vencimiento invalida, se descarta el registro")
                                                oCfgSincro.huboDescartes = True
                                                Continue While
                                            End If

                                        End If
                                    Else
                                        oPersonaNUEVA.VencimientoTarjeta = ""
                                    End If

                                    'agrupacion 2

                                    Paso = "grupo 2"
                                    ' Group 2 is read only when the line has more than cptoReales
                                    ' fields; the length test comes first so the index is never
                                    ' out of range. Shorter lines and empty values store -1.
                                    If lineaRegistroArray.Length > cptoReales AndAlso lineaRegistroArray(cptoReales) <> "" Then
                                        oPersonaNUEVA.Agrupacion2 = fBuscarID("select idagrupacion2 as ID from agrupacion2 where agrup2_descripcion = '" & Replace(lineaRegistroArray(cptoReales), "'", "''") & "'", oCNX)

                                        If oPersonaNUEVA.Agrupacion2 = -1 And sTipoOperacion = "A" Then
                                            srLOG.WriteLine(" > > > > > Grupo invalido, se asigna vacio")
                                        End If

                                        ' An unknown group 2 name rejects A and M lines alike;
                                        ' unlike group 1 there is no default id.
                                        If oPersonaNUEVA.Agrupacion2 = -1 And sTipoOperacion <> "B" Then
                                            srLOG.WriteLine(" > > > > > Grupo 2 invalido, se descarta el registro")
                                            srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                            srLOGERROR.WriteLine(" > > > > > Grupo 2 invalido, se descarta el registro")
                                            oCfgSincro.huboDescartes = True
                                            Continue While
                                        End If

                                    Else
                                        oPersonaNUEVA.Agrupacion2 = -1
                                    End If

                                    'agrupacion 3

                                    Paso = "grupo 3"
                                    ' Group 3 is read from column cptoDAusencia only when the line
                                    ' has exactly cptoVTarde fields, the top of the accepted
                                    ' range. Otherwise it stores -1.
                                    If lineaRegistroArray.Length = cptoVTarde AndAlso lineaRegistroArray(cptoDAusencia) <> "" Then
                                        oPersonaNUEVA.Agrupacion3 = fBuscarID("select idagrupacion3 as ID from agrupacion3 where agrup3_descripcion = '" & Replace(lineaRegistroArray(cptoDAusencia), "'", "''") & "'", oCNX)

                                        If oPersonaNUEVA.Agrupacion3 = -1 And sTipoOperacion = "A" Then
                                            srLOG.WriteLine(" > > > > > Grupo 3 invalido, se asigna vacio")
                                        End If

                                        If oPersonaNUEVA.Agrupacion3 = -1 And sTipoOperacion <> "B" Then
                                            srLOG.WriteLine(" > > > > > Grupo invalido, se descarta el registro")
                                            srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                            srLOGERROR.WriteLine(" > > > > > Grupo invalido, se descarta el registro")
                                            oCfgSincro.huboDescartes = True
                                            Continue While
                                        End If

                                    Else
                                        oPersonaNUEVA.Agrupacion3 = -1
                                    End If

                                    ''cargo datos para auditoria
                                    oAuditoria.Usuario = oUsuarioLogueado.id
                                    ' The Despues text describes the new values and turns each id
                                    ' into its description with one query per field. Antes is
                                    ' cleared later for adds, and Despues is cleared for
                                    ' deletions.
                                    oAuditoria.Fecha = Now
                                    oAuditoria.Funcion = "Sincro Personas"
                                    oAuditoria.Despues = "idFic: " & oPersonaNUEVA.IDEnroll & ", Ape: " & oPersonaNUEVA.Apellido & ", Nom: " & oPersonaNUEVA.Nombre _
                                                    & ", Cat: " & fBuscarDescripcion("select cat_descripcion as DESCRIPCION from categorias where idcategoria = " & oPersonaNUEVA.Categoria, oCNX) _
                                                    & ", Grp1: " & fBuscarDescripcion("select agrup1_descripcion as DESCRIPCION from agrupacion1 where idagrupacion1 = " & oPersonaNUEVA.Agrupacion1, oCNX) _
                                                    & ", Ext: " & oPersonaNUEVA.Extras _
                                                    & ", Hor: " & fBuscarDescripcion("select hor_descripcion as DESCRIPCION from horarios where idhorario = " & oPersonaNUEVA.Horario, oCNX) _
                                                    & ", SI: " & oPersonaNUEVA.SabadoIngles _
                                                    & ", F-Alt: " & oPersonaNUEVA.FechaAlta _
                                                    & ", PU: " & oPersonaNUEVA.PrimeraUltima _
                                                    & ", TarZK: " & oPersonaNUEVA.Tarjeta _
                                                    & ", F-Baj: " & oPersonaNUEVA.FechaBaja _
                                                    & ", Perfil: " & fBuscarDescripcion("SELECT per_descripcion AS  descripcion FROM accesosperfiles WHERE idPerfil = " & oPersonaNUEVA.idPerfil, oCNX)

                                    ''si es modificacion o baja de debe traer los datos de la persona antes de hacerlos.
                                    If sTipoOperacion = "M" Or sTipoOperacion = "B" Then
                                        ' fBuscarPersonaLegajo replaces oPersonaOLD with its own
                                        ' result, and the code treats IDPersona -1 as not found,
                                        ' checked inside each branch below. The stored id is
                                        ' copied to the new person so the update and the deletes
                                        ' target that row.
                                        oPersonaOLD = fBuscarPersonaLegajo(oPersonaNUEVA.Legajo, oCNX)
                                        oPersonaNUEVA.IDPersona = oPersonaOLD.IDPersona

                                        ''cargo datos para auditoria
                                        oAuditoria.Antes = "idFic: " & oPersonaOLD.IDEnroll & ", Ape: " & oPersonaOLD.Apellido & ", Nom: " & oPersonaOLD.Nombre _
                                                        & ", Cat: " & fBuscarDescripcion("select cat_descripcion as DESCRIPCION from categorias where idcategoria = " & oPersonaOLD.Categoria, oCNX) _
                                                        & ", Grp1: " & fBuscarDescripcion("select agrup1_descripcion as DESCRIPCION from agrupacion1 where idagrupacion1 = " & oPersonaOLD.Agrupacion1, oCNX) _
                                                        & ", Ext: " & oPersonaOLD.Extras _
                                                        & ", Hor: " & fBuscarDescripcion("select hor_descripcion as DESCRIPCION from horarios where idhorario = " & oPersonaOLD.Horario, oCNX) _
                                                        & ", SI: " & oPersonaOLD.SabadoIngles _
                                                        & ", F-Alt: " & oPersonaOLD.FechaAlta _
                                                        & ", PU: " & oPersonaOLD.PrimeraUltima _
                                                        & ", TarZK: " & oPersonaOLD.Tarjeta _
                                                        & ", F-Baj: " & oPersonaOLD.FechaBaja _
                                                        & ", Perfil: " & fBuscarDescripcion("SELECT per_descripcion as descripcion FROM accesosperfiles WHERE idPerfil = " & oPersonaOLD.idPerfil, oCNX)
                                    End If

                                    ' The operation letter chooses the database action. Each
                                    ' branch that fails leaves with Continue While, so only lines
                                    ' whose action succeeded reach the audit and the clock
                                    ' commands.
                                    Select Case lineaRegistroArray(0)
                                        Case "A" ''son altas

                                            oAuditoria.Operacion = msgNEW
                                            oAuditoria.Antes = ""

                                            ' The code treats a positive result as the new
                                            ' person's id and matches failures against the codes
                                            ' below. eLEGAJO is a named constant, while -3, -2 and
                                            ' -4 are compared literally.
                                            ret = fAltaPersona(oCNX, oPersonaNUEVA, True)

                                            Select Case ret
                                                Case Is > 0
                                                    'alta exitosa de persona
                                                    srLOG.WriteLine(" > > > > > Alta de registro exitoso. Id Persona = " & ret)

                                                Case eLEGAJO
                                                    srLOG.WriteLine(" > > > > > Error, legajo duplicado o vacio, no se hace el alta")
                                                    srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                                    srLOGERROR.WriteLine(" > > > > > Error, legajo duplicado o vacio, no se hace el alta")
                                                    oCfgSincro.huboDescartes = True

                                                Case -3
                                                    srLOG.WriteLine(" > > > > > Error, tarjeta zk duplicada, no se hace el alta")
                                                    srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                                    srLOGERROR.WriteLine(" > > > > > Error, tarjeta zk duplicada, no se hace el alta")
                                                    oCfgSincro.huboDescartes = True

                                                Case -2
                                                    srLOG.WriteLine(" > > > > > Error, apellido + nombre duplicado o vacio, no se hace el alta")
                                                    srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                                    srLOGERROR.WriteLine(" > > > > > Error, apellido + nombre duplicado o vacio, no se hace el alta")
                                                    oCfgSincro.huboDescartes = True

                                                Case -4
                                                    srLOG.WriteLine(" > > > > > Error, id de fichada (idEnroll) duplicado, no se hace el alta")
                                                    srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                                    srLOGERROR.WriteLine(" > > > > > Error, id de fichada (idEnroll) duplicado, no se hace el alta")
                                                    oCfgSincro.huboDescartes = True

                                                Case Else
                                                    srLOG.WriteLine(" > > > > > Error desconocido,  no se hace el alta")
                                                    srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                                    srLOGERROR.WriteLine(" > > > > > Error desconocido,  no se hace el alta")
                                                    oCfgSincro.huboDescartes = True
                                            End Select
                                            ' A failed add is discarded: no audit and no card command.
                                            If ret <= 0 Then Continue While

                                        Case "M" ''modificacion

                                            oAuditoria.Operacion = msgEDIT

                                            ' An update needs an existing person. IDPersona -1
                                            ' from the legajo lookup means no stored row matched.
                                            If oPersonaOLD.IDPersona = -1 Then
                                                srLOG.WriteLine(" > > > > > Legajo inexistente, se descarta el registro")
                                                srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                                srLOGERROR.WriteLine(" > > > > > Legajo inexistente, se descarta el registro")
                                                oCfgSincro.huboDescartes = True
                                                Continue While
                                            End If

                                            ' Worked case: an M line for an existing legajo that
                                            ' tries to take another person's IDEnroll is expected
                                            ' to return -4, which is logged and then discarded by
                                            ' the non-zero check below.
                                            ret = fModificarPersona(oCNX, oPersonaNUEVA, True)

                                            ' For updates, 0 means success and negative codes
                                            ' mirror the add codes. The reason is written only to
                                            ' the main log; a failed update is discarded below.
                                            If ret <> eDESCONOCIDO Then
                                                If ret <> eLEGAJO Then
                                                    Select Case ret
                                                        Case 0
                                                            'exito - no se espera
                                                            srLOG.WriteLine(" > > > > > Modificacion de registro exitoso. ")

                                                        Case -4
                                                            srLOG.WriteLine(" > > > > > Error, id Fichada (idEnroll) duplicado o vacio, se descarta el registro")

                                                        Case -3
                                                            srLOG.WriteLine(" > > > > > Error, tarjeta zk duplicada, se descarta el registro")

                                                        Case -2
                                                            srLOG.WriteLine(" > > > > > Error, apellido + nombre duplicado o vacio, se descarta el registro")

                                                        Case Else
                                                            srLOG.WriteLine(" > > > > > Error desconocido, se descarta el registro")
                                                    End Select
                                                Else
                                                    srLOG.WriteLine(" > > > > > Error, legajo duplicado, vacio o inexistente, se descarta el registro")
                                                End If
                                            Else
                                                srLOG.WriteLine(" > > > > > Error desconocido, se descarta el registro")
                                            End If
                                            ' Only a result of 0 lets the line continue to the
                                            ' audit and card commands.
                                            If ret <> 0 Then
                                                srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                                oCfgSincro.huboDescartes = True
                                                Continue While
                                            End If

                                        Case "B" ''baja

                                            oAuditoria.Operacion = msgDEL
                                            oAuditoria.Despues = ""

                                            ' A deletion of an unknown legajo is discarded before
                                            ' any delete statement runs.
                                            If oPersonaOLD.IDPersona = -1 Then
                                                srLOG.WriteLine(" > > > > > Legajo inexistente, se descarta el registro")
                                                srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                                                srLOGERROR.WriteLine(" > > > > > Legajo inexistente, se descarta el registro")
                                                oCfgSincro.huboDescartes = True
                                                Continue While

                                            Else
                                                ''borrado de registros por idPersona
                                                oCmd.CommandText = "DELETE FROM personas WHERE idpersona = " & oPersonaNUEVA.IDPersona
                                                ' Rows are removed one table at a time in this
                                                ' order: personas, then resultados and huellas for
                                                ' the same idPersona. The statements run without a
                                                ' transaction, so if a later one throws, the outer
                                                ' Catch ends the run with the earlier deletes
                                                ' already applied.
                                                oCmd.ExecuteNonQuery()
                                                oCmd.CommandText = "DELETE FROM resultados WHERE res_idpersona = " & oPersonaNUEVA.IDPersona
                                                oCmd.ExecuteNonQuery()
                                                oCmd.CommandText = "DELETE FROM huellas WHERE idpersona = " & oPersonaNUEVA.IDPersona
                                                oCmd.ExecuteNonQuery()

                                                srLOG.WriteLine(" > > > > > Baja de registro exitoso. Id Persona = " & oPersonaNUEVA.IDPersona)

                                            End If

                                        ' Never reached, since the letter was already limited to
                                        ' A, M or B.
                                        Case Else

                                    End Select

                                    ''finalmente... grabar los datos en la Auditoria
                                    fGrabarAuditoria(oAuditoria, oCNX, "SincroPersonas")


                                    'MANDAR COMANDOS A LOS RELOJES

                                    'paso 1 baja tarjeta a todos los regis de los que depende el perfil
                                    If sTipoOperacion = "M" Or sTipoOperacion = "B" Then
                                        ''solo mandar comandos si el perfil cambio, o si es baja.
                                        If (oPersonaOLD.IDEnroll > 0 And oPersonaOLD.idPerfil > 0) And (sTipoOperacion = "B" Or (oPersonaOLD.IDEnroll <> oPersonaNUEVA.IDEnroll) Or (oPersonaOLD.idPerfil <> oPersonaNUEVA.idPerfil)) Then
                                            ' Step 1 removes the old card from every clock linked
                                            ' to the old profile. It runs only when the stored
                                            ' person had an id and a profile, and the line is a
                                            ' deletion or changes either of them. Worked case: an
                                            ' M line moving idPerfil from 2 to 3 queues removals
                                            ' for profile 2's clocks here and additions for
                                            ' profile 3's clocks in step 2.
                                            oCmd.CommandText = "select * from accesosrelperfilregistradoreshorarios where idperfil = " & oPersonaOLD.idPerfil
                                            ' oReader stays open for the whole loop and is closed
                                            ' right after it; oCmd must not be reused until then.
                                            oReader = oCmd.ExecuteReader

                                            Do While oReader.Read
                                                ''genera datos pasa fijarme cada cual esta programado
                                                oRegistrador = fBuscarRegistrador(CLng(oReader.Item("idreloj")), oCNX)
                                                ' The command text is the clock number, "4", then
                                                ' the old IDEnroll formatted by
                                                ' fFormatearTarjetaChekin for that clock's model.
                                                ' Nothing is sent here; the row only waits in
                                                ' comandos.
                                                sComando = oRegistrador.Numero & "4" & fFormatearTarjetaChekin(oPersonaOLD.IDEnroll, oRegistrador.Modelo)

                                                ''guardar todo en comandos para que procese despues de modificar la idPersona
                                                oCmdCOM.CommandText = "INSERT INTO comandos " _
                                                & "(cmd_idreloj,cmd_comando, cmd_descripcion) " _
                                                & "values " _
                                                & "(" & oRegistrador.IDRegistrador & ",'" & sComando & "','Baja tarjeta')"
                                                oCmdCOM.ExecuteNonQuery()

                                            Loop
                                            oReader.Close()
                                        End If
                                    End If

                                    ' Step 2 adds the card for A and M when the new person has an
                                    ' id and a profile and either one differs from the old person.
                                    ' For adds the comparison is against the reset oPersonaOLD,
                                    ' and an M line that changes neither queues nothing in either
                                    ' step.
                                    If sTipoOperacion = "A" Or sTipoOperacion = "M" Then
                                        ''solo mandar comandos si el perfil cambio.
                                        If (oPersonaNUEVA.IDEnroll > 0 And oPersonaNUEVA.idPerfil > 0) And ((oPersonaOLD.IDEnroll <> oPersonaNUEVA.IDEnroll) Or (oPersonaOLD.idPerfil <> oPersonaNUEVA.idPerfil)) Then

                                            'paso 2 alta todo nuevo 
                                            oCmd.CommandText = "select * from accesosrelperfilregistradoreshorarios where idperfil = " & oPersonaNUEVA.idPerfil
                                            oReader = oCmd.ExecuteReader

                                            Do While oReader.Read
                                                oRegistrador = fBuscarRegistrador(CLng(oReader.Item("idreloj")), oCNX)
                                                oHorarioAccesos = fBuscarDatosHorarioAccesos(CLng(oReader.Item("idhorario1")), oCNX)
                                                ' The add command is the clock number, "5" and the
                                                ' formatted new IDEnroll, followed by the codes of
                                                ' the two schedules in idhorario1 and idhorario2.
                                                ' Worked case: codes "3" and "" append "3" then "0".
                                                sComando = oRegistrador.Numero & "5" & fFormatearTarjetaChekin(oPersonaNUEVA.IDEnroll.ToString, oRegistrador.Modelo)
                                                If Not oHorarioAccesos.Codigo = "" Then
                                                    sComando = sComando & oHorarioAccesos.Codigo
                                                Else
                                                    sComando = sComando & "0"
                                                End If
                                                ' The same module-level oHorarioAccesos is reloaded
                                                ' for the second schedule, so the first code must
                                                ' already have been appended.
                                                oHorarioAccesos = fBuscarDatosHorarioAccesos(CLng(oReader.Item("idhorario2")), oCNX)
                                                If Not oHorarioAccesos.Codigo = "" Then
                                                    sComando = sComando & oHorarioAccesos.Codigo
                                                Else
                                                    sComando = sComando & "0"
                                                End If

                                                ''guardar todo en comandos para que procese despues de modificar la idPersona
                                                oCmdCOM.CommandText = "INSERT INTO comandos " _
                                                & "(cmd_idreloj,cmd_comando, cmd_descripcion) " _
                                                & "values " _
                                                & "(" & oRegistrador.IDRegistrador & ",'" & sComando & "','Alta tarjeta')"
                                                ' Queued like the removals, in the order the profile
                                                ' rows are read, after any removals from step 1 for
                                                ' the same line.
                                                oCmdCOM.ExecuteNonQuery()
                                            Loop
                                            oReader.Close()
                                        End If
                                    End If

                                End If
                            End If
                        End If
                    Else
                        ' Reached when the field count is outside the accepted range. No column is
                        ' read and nothing is written for the line.
                        srLOG.WriteLine(" > > > > > Error de cantidad de campos, faltan datos. Campos requeridos 16.")
                        srLOGERROR.WriteLine(" > > > Registro " & registro & " = " & lineaRegistro)
                        srLOGERROR.WriteLine(" > > > > > Error de cantidad de campos, faltan datos. Campos requeridos 16.")
                        oCfgSincro.huboDescartes = True
                    End If
                End While

                ' Reached only when every line has been read. The source is copied to a name
                ' suffixed with the run stamp and then deleted, so the same data is not processed
                ' again. File.Copy without overwrite throws if that name already exists, and the
                ' Catch then leaves the source in place.
                srLECTURA.Close()
                srLOG.Flush()
                srLOGERROR.Flush()

                File.Copy(oCfgSincro.sArchivo, oCfgSincro.sArchivo + "-" & sFechaHora)
                File.Delete(oCfgSincro.sArchivo)
            Catch ex As Exception
                ' Any exception inside the loop, such as a failed query or delete, ends the
                ' remaining lines. Paso shows the last step started, and the source file is not
                ' archived.
                srLOG.WriteLine(" > > > > > Error de sistema : " & ex.Message & ". estado: " & Paso)
                srLOGERROR.WriteLine(" > > > > > Error de sistema : " & ex.Message & ". estado: " & Paso)
                srLECTURA.Close()
                srLOG.Flush()
                srLOGERROR.Flush()
            End Try

        Else
            ' A missing source file counts as a rejection. The last-sync date and hour are still
            ' updated below.
            srLOG.WriteLine(" > > > > > Error archivo no existe = " & oCfgSincro.sArchivo)
            srLOGERROR.WriteLine(" > > > > > Error archivo no existe = " & oCfgSincro.sArchivo)
            oCfgSincro.huboDescartes = True
        End If

        '-----------------------------------------------
        'tare fecha y hora de la ultima sincronizacion
        '------------------------------------------------
        Try
            ' Assumes Now converts to text as day/month/year followed by hours and minutes.
            ' Characters 7 to 10, 4 to 5 and 1 to 2 then give YYYYMMDD, and characters 12 to 16
            ' give the HH:mm text that fHoraStrInt turns into the stored integer hour.
            oCfgSincro.sUltimaSincroFecha = Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2)
            oCfgSincro.iUltimaSincroHora = fHoraStrInt(Mid(Now, 12, 5))
            ' The update has no WHERE clause, so every row of cfgsincroPersonas receives the new
            ' date and hour.
            oCmd.CommandText = "update cfgsincroPersonas set ultimasincrofecha = '" & oCfgSincro.sUltimaSincroFecha & "', ultimasincrohora = " & oCfgSincro.iUltimaSincroHora
            oCmd.ExecuteNonQuery()
            ' The sync form's label is set directly so an open form shows the new time.
            formPersonasSincronizacion.lblUltimaSincro.Text = "Ultima sincronizacion: " & Mid(Now, 1, cptoReales)

        Catch ex As Exception
            ' Only the main log records this failure; the error log does not.
            srLOG.WriteLine(" > > > > > Error al actualizar datos de ultima sincronizacion")
        End Try

' This is reached both after a normal run and from a connection failure. The logs are only
' flushed above, so they stay open for the last-sync handler and are closed here.
cerrar:
        ' Closing the writers flushes any remaining text, which must happen before the files are
        ' copied below.
        srLOG.Close()
        srLOGERROR.Close()

        ' The "ultima" copies are overwritten on each run that gets this far, so they hold the
        ' logs of the most recent run.
        File.Copy(sArchivoLOG, My.Application.Info.DirectoryPath & "\logs\sincro-ultima.log", True)
        File.Copy(sArchivoLOGERROR, My.Application.Info.DirectoryPath & "\logs\sincro-ultima-error.log", True)

    End Sub

#End Region

End Module
