Imports System.IO
Imports System.Data.OleDb

Partial Module modProsesamiento

#Region " Lectura de relojes"

    '********************************************************************************
    '** Descripcion:  Lee los relojes ZK definidos en la estacion
    '** Parametros:   id de la estacion
    '********************************************************************************
    Public Sub pLeerRelojes(ByVal idEstacion As Long)
        ' Only one command reads the clock list from oCNX. cmdINSERT is reused for every insert in
        ' both download loops, and its CommandText is overwritten before each ExecuteNonQuery.
        Dim cmd As New OleDb.OleDbCommand
        Dim cmdINSERT As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader, cnxFS As New OleDb.OleDbConnection
        ' swArchFichada is reassigned for each clock. arCom starts each connected clock as True.
        ' Any failed file write, failed database write, empty device, read error or failed FTP
        ' send sets it to False, and a False value stops the device log from being cleared.
        Dim swArchFichada As StreamWriter, arCom As Boolean
        Dim ConectadoOK As Boolean, resultado As String, ErrorCode As Integer
        ' These three counters drive the clearing decision. nroDownloPend counts records pulled
        ' from the device, nroFichada counts rows inserted into fichadas, and
        ' NumeroFichadasDuplicadas counts records rejected as already stored.
        Dim nroFichada As Integer, nroDownloPend As Integer, NumeroFichadasDuplicadas As Integer
        ' nDellIni holds the device record count taken right after connecting. nDell holds the
        ' same count taken again just before clearing. When the two differ, new punches arrived
        ' during the read.
        Dim nDellIni As Integer, nDell As Integer, nErr As Integer
        Dim NumeroMaquina As Integer, Puerto As Integer, baudios As Integer
        ' The TCP port and the numeric communication password are copied out of the clock row for
        ' the SDK calls.
        Dim Dw_nTCP As Integer, Dw_nCLAVE As Integer
        '---------------------------------------------------------
        'VARIABLES PARA LA LECTURA DEL REGISTRADOR --------------- 
        '---------------------------------------------------------
        Dim idPersona As Long
        ' These are filled by reference by GetGeneralLogData, one record per call, in the model
        ' "1" loop.
        Dim nroMaquinaT As Integer, numeroRegistro As Integer, nroMaquinaE As Integer
        Dim modoVerificacion As Integer, evento As Integer
        Dim Año As Integer, Mes As Integer, Dia As Integer, Hora As Integer
        Dim Minutos As Integer, Segundos As Integer, codigoTrabajo As Integer
        Dim RutaSTR As String
        ' This receives the user identifier as a string from SSR_GetGeneralLogData in the model
        ' "2" loop.
        Dim NumeroUsuario As String = ""
        Dim Fecha_str As String = ""
        ' One cFichada instance is shared by all clocks and records. Each loop reassigns the
        ' fields it uses before writing, so values from the previous record do not carry over.
        Dim fichada As New cFichada

        ' This flag marks a read in progress. It is set back to False at the end of the routine,
        ' and also inside the outer catch.
        oComunicacionCFG.ComunicacionEnEjecucion = True
        frmPrincipal.lblComInfo.Text = "Comienza proceso lectura ..."

        '---- Grabo en el archivo de Log
        Dim wLOG As New StreamWriter(My.Application.Info.DirectoryPath & "\LOGS\lectura-" & Format(Now, "yyyyMMdd-HH") & ".log", True)
        ' A blank line separates this run from earlier runs in the same hourly log.
        wLOG.WriteLine()
        wLOG.WriteLine(Now & " - Comienza proceso de lectura ...")
        frmPrincipal.lblComInfo.Visible = True
        frmPrincipal.lblComInfo.Text = "Comienza proceso lectura ..."
        frmPrincipal.lblComInfo.Refresh()
        ' These are reset once per run, not per clock. nDellIni is overwritten by GetDeviceStatus
        ' for each clock that connects.
        nDellIni = 0
        nDell = 0

        '---- Conexion con la base de Datos para grabar las fichadas leidas
        If oSistemaCFG.serverCC.Length > 0 Then
            Try
                ' An empty engine name defaults to PostgreSQL, and the default is written back
                ' into the shared configuration object.
                If oSistemaCFG.motorCC = "" Then oSistemaCFG.motorCC = "PostgreSQL"

                ' The engine name picks the OLE DB provider string. The Firebird case sets no
                ' connection string, and any unlisted name gets the PostgreSQL provider string.
                Select Case oSistemaCFG.motorCC
                    Case "SQL-Server"
                        cnxFS.ConnectionString = "Provider=SQLOLEDB;Server=" & oSistemaCFG.serverCC & ";Database=" & oSistemaCFG.bdCC & ";Uid=" & oSistemaCFG.userCC & ";Pwd=" & oSistemaCFG.passCC & ";"
                    Case "PostgreSQL"
                        cnxFS.ConnectionString = "Provider=PostgreSQL OLE DB Provider" & ";Data Source=" & oSistemaCFG.serverCC & ";location=" & oSistemaCFG.bdCC & ";User ID=" & oSistemaCFG.userCC & ";password=" & oSistemaCFG.passCC & ";"
                    Case "Oracle"
                        cnxFS.ConnectionString = "Provider=msdaora;Data Source=" & oSistemaCFG.bdCC & ";User Id=" & oSistemaCFG.userCC & ";Password=" & oSistemaCFG.passCC & ";"
                    Case "Firebird"
                    Case Else
                        cnxFS.ConnectionString = "Provider=PostgreSQL OLE DB Provider" & ";Data Source=" & oSistemaCFG.serverCC & ";location=" & oSistemaCFG.bdCC & ";User ID=" & oSistemaCFG.userCC & ";password=" & oSistemaCFG.passCC & ";"
                End Select
                ' A failure to open is only logged and shown on the monitor. The clock reading
                ' below still runs.
                cnxFS.Open()
            Catch ex As Exception
                wLOG.WriteLine(Now & " >>> Error al conectarse a base ralmedex. Datos = " & oSistemaCFG.serverCC & "/" & oSistemaCFG.bdCC & ". Error = " & ex.Message)
                frmPrincipal.pAgregarItmMonitoreo(Now, "--", "Conectando BD", " Servidor = " & oSistemaCFG.serverCC & "/" & oSistemaCFG.bdCC & ". Error = " & ex.Message, 1)
            End Try
        End If

        '----- Abro la tabla de los relojes de la estacion
        Try
            wLOG.WriteLine(Now & " Abriendo lista de relojes ZK de la estacion")
            ' oCNX is the shared main connection. It serves the clock list, the person lookup, the
            ' duplicate check and both inserts, and it is opened only when closed.
            cmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            ' The boolean literal depends on the engine: quoted 'true' for SQL-Server and bare
            ' true otherwise. Only active clocks of model '1' or '2' at this station are selected.
            If oSistemaCFG.tipoBD = "SQL-Server" Then
                cmd.CommandText = "select * from registradores where rel_activo = 'true' and rel_estacion = " & idEstacion & " and (rel_modelo = '1' or rel_modelo = '2')"
            Else
                cmd.CommandText = "select * from registradores where rel_activo = true and rel_estacion = " & idEstacion & " and (rel_modelo = '1' or rel_modelo = '2')"
            End If
            ' The reader is walked row by row, one clock per row, and is closed only after the
            ' loop ends normally.
            dr = cmd.ExecuteReader

            'leo el siguiente registro
            Do While dr.Read

                ' This lets the form process pending messages between clocks, because the routine
                ' updates frmPrincipal's labels directly while it runs.
                My.Application.DoEvents()
                ' This is set as soon as one qualifying clock row is read. It is not reset here
                ' when none are found.
                oComunicacionCFG.registradosActivos = True
                Dim oReg As New cRegistrador
                ' Only rel_borrar is checked for DBNull. A null value turns off clearing for that
                ' clock, and every other column is assigned as read.
                oReg.Archivo = dr("rel_archivo")

                If Not IsDBNull(dr("rel_borrar")) Then
                    oReg.Borrar = dr("rel_borrar")
                Else
                    oReg.Borrar = False
                End If

                oReg.Descripcion = dr("rel_descripcion")
                oReg.Clave = dr("rel_clave")
                oReg.IDRegistrador = dr("idreloj")
                oReg.IP = Trim(dr("rel_ip"))
                oReg.Modelo = dr("rel_modelo")
                oReg.Numero = dr("rel_numero")
                oReg.serie = dr("rel_serie")
                oReg.TCP = dr("rel_tcp")
                oReg.TipoComunicacion = dr("rel_tipo_comunicacion")
                oReg.Velocidad = dr("rel_velocidad")
                oReg.EsLector = dr("rel_eslector")

                wLOG.WriteLine(Now & " > Registrador: " & oReg.Descripcion)
                frmPrincipal.lblComEstado.Text = "Conectando con: " & oReg.Descripcion
                frmPrincipal.lblComEstado.Refresh()
                frmPrincipal.lblComInfo.Refresh()
                frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Comienzo", "Mod: " & Funciones.fTextoModelo(oReg.Modelo) & "  - IP: " & oReg.IP & "  - esLector: " & oReg.EsLector, 0)

                ' FormatoSalida chooses the output file. "3" makes a new RELOJ_yyyyMMddHHmm.txt
                ' file in the folder of the configured file. "S" makes a new AR_2011_ file in the
                ' application folder, named down to the second. Any other value appends to the
                ' configured file itself.
                If oComunicacionCFG.FormatoSalida = "3" Then
                    RutaSTR = System.IO.Path.GetDirectoryName(oReg.Archivo) & "\" & "RELOJ_" & Format(Now, "yyyyMMddHHmm") & ".txt"
                ElseIf oComunicacionCFG.FormatoSalida = "S" Then
                    RutaSTR = My.Application.Info.DirectoryPath & "\AR_2011_" & Format(Now, "yyyyMMdd") & "_" & Format(Now, "HHmmss") & ".txt"
                Else
                    RutaSTR = oReg.Archivo
                End If

                Try
                    wLOG.WriteLine(Now & " > Abriendo archivo de salida de fichadas: " & RutaSTR)
                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Archivo", RutaSTR, 0)

                    'Control por tamano del archivo de fichadas para hacer un cambio a uno nuevo. Si el archivo tiene ams de 500Kb se renombra
                    If My.Computer.FileSystem.FileExists(RutaSTR) Then
                        If My.Computer.FileSystem.GetFileInfo(RutaSTR).Length > 512000 Then
                            My.Computer.FileSystem.CopyFile(RutaSTR, RutaSTR & "-" & Format(Now, "yyyyMMdd-HHmm"))
                            My.Computer.FileSystem.DeleteFile(RutaSTR)
                            wLOG.WriteLine(Now & " > Renombrando por control de tamano a " & RutaSTR & "-" & Format(Now, "yyyyMMdd-HHmm"))
                        End If
                    End If
                    ' The file is opened in append mode, so an existing file below the size limit
                    ' keeps growing across runs.
                    swArchFichada = New StreamWriter(RutaSTR, True)
                Catch ex As Exception
                    wLOG.WriteLine(Now & " > Error al abrir archivo " & RutaSTR & ". Verifique. Error: " & ex.Message)
                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Archivo", RutaSTR & ". Error: " & ex.Message, 1)
                    ' The jump lands on lFin, which only closes the writer. The SDK object is
                    ' never created for this clock and the loop moves to the next row.
                    GoTo lFin
                End Try

                wLOG.WriteLine(Now & " > Definiendo objeto en memoria para manejar el reloj")
                ' A new SDK object is created for each clock, so no connection state is carried
                ' from one clock to the next.
                Dim objeto As New zkemkeeper.CZKEM()

                ' The port number is derived from the serial setting through fNumeroPuerto.
                ' NumeroMaquina identifies the device in every later SDK call.
                Puerto = Funciones.fNumeroPuerto(oReg.serie)
                NumeroMaquina = CInt(oReg.Numero)
                baudios = CInt(oReg.Velocidad)
                Dw_nTCP = oReg.TCP
                Dw_nCLAVE = CInt(oReg.Clave)

                '---- Verifico la clave de comunicacion y que el reloj responda OK
                wLOG.WriteLine(Now & " > Verificando clave de comunicacion")

                Try
                    ' The password must be set before connecting. A False result or an exception
                    ' both jump to lFin without calling Disconnect.
                    If Not objeto.SetCommPassword(Dw_nCLAVE) Then
                        wLOG.WriteLine(Now & " >>> No se pudo varificar  la clave de comunicacion.")
                        frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Error", " No se pudo verificar la clave de comunicacion", 1)
                        GoTo lFin
                    End If
                Catch ex As Exception
                    objeto.GetLastError(ErrorCode)
                    wLOG.WriteLine(Now & " >> Error en rutina pLeerReloj verificando clave de comunicacion. Error: " & ex.Message & " - " & FuncionesZK.fDescripcionErrorCode(ErrorCode))
                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Error verificando clave de comunicacion: ", ex.Message, 1)
                    GoTo lFin
                End Try
                wLOG.WriteLine(Now & " > Claver reloj verificada")

                '---- Abro la comunicacoion
                Try
                    ' TipoComunicacion 0 selects the serial connection with port, machine number
                    ' and baud rate. 1 selects the network connection with IP and TCP port. Any
                    ' other value selects USB.
                    If oReg.TipoComunicacion = 0 Then
                        ConectadoOK = objeto.Connect_Com(Puerto, NumeroMaquina, baudios)
                    ElseIf oReg.TipoComunicacion = 1 Then
                        ConectadoOK = objeto.Connect_Net(Trim(oReg.IP), Dw_nTCP)
                    Else
                        ConectadoOK = objeto.Connect_USB(NumeroMaquina)
                    End If
                    ' ErrorCode is captured even on success. The "error de conexion" branch calls
                    ' GetLastError again before reporting.
                    objeto.GetLastError(ErrorCode)
                Catch ex As Exception
                    objeto.GetLastError(ErrorCode)
                    wLOG.WriteLine(Now & " >>> Error conectando con el registrador. ErrorCode: " & ErrorCode & " - " & FuncionesZK.fDescripcionErrorCode(ErrorCode) & ". Exception.message: " & ex.Message)
                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Error conectando: ", "Codigo error: " & ErrorCode & " - " & FuncionesZK.fDescripcionErrorCode(ErrorCode) & ". Mensaje excepcion: " & ex.Message, 1)
                    GoTo lFin
                End Try

                If ConectadoOK Then
                    ' arCom is True only from this point for this clock. The later steps can only
                    ' lower it.
                    arCom = True 'Marco que no hubieron error de comunicacion

                    'cuento cantidad de fichadas
                    objeto.GetDeviceStatus(NumeroMaquina, 6, nDellIni)

                    ' nDellIni now holds the device count from before any download. The clearing
                    ' step compares it with a fresh count so that punches made during the read are
                    ' not erased.
                    frmPrincipal.lblComEstado.Text = "Leyendo datos de: " & oReg.Descripcion
                    frmPrincipal.lblComEstado.Refresh()

                    'Decargo las fichadas del reloj
                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Conectando", "Conectado con exito", 0)
                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Inicialzando", "Cantidad de fichadas: " & nDellIni, 0)

                    ' The counters are reset for each connected clock. The model "2" branch resets
                    ' them again just before its loop.
                    nroDownloPend = 0
                    nroFichada = 0
                    NumeroFichadasDuplicadas = 0

                    ' The read method depends on the model. Model "1" uses ReadAllGLogData with
                    ' GetGeneralLogData and gets a numeric enrollment number. Model "2" uses
                    ' ReadGeneralLogData with SSR_GetGeneralLogData and gets a string user id.
                    ' Reader clocks download nothing.
                    If oReg.Modelo = "1" And oReg.EsLector = False Then
                        ' ReadAllGLogData loads the device log into the SDK. GetGeneralLogData
                        ' then returns one record per call until it returns False.
                        If objeto.ReadAllGLogData(NumeroMaquina) Then

                            wLOG.WriteLine(Now & " >>> Descargando fichadas ...")
                            frmPrincipal.lblComEstado.Text = "Descargando de: " & oReg.Descripcion
                            frmPrincipal.lblComEstado.Refresh()

                            Do While (objeto.GetGeneralLogData(NumeroMaquina, nroMaquinaT, _
                                           numeroRegistro, nroMaquinaE, _
                                           modoVerificacion, evento, _
                                           Año, Mes, Dia, Hora, Minutos))

                                My.Application.DoEvents()
                                nroDownloPend += 1

                                ' Fecha is stored as yyyyMMdd and FechaSTR as dd/MM/yyyy. Hora is
                                ' minutes since midnight, so Hora 8 and Minutos 35 give 8*60+35 =
                                ' 515 and HoraSTR "08:35". Seconds are not kept.
                                fichada.Fecha = Format(Año, "0000") & Format(Mes, "00") & Format(Dia, "00")
                                Fecha_str = Format(Dia, "00") & "/" & Format(Mes, "00") & "/" & Format(Año, "0000")
                                fichada.FechaSTR = Format(Dia, "00") & "/" & Format(Mes, "00") & "/" & Format(Año, "0000")
                                fichada.HoraSTR = Format(Hora, "00") & ":" & Format(Minutos, "00")
                                fichada.Hora = Hora * 60 + Minutos
                                ' In this model, Registrador comes from the machine number
                                ' reported in each record rather than from the configured clock
                                ' number.
                                fichada.Numero = numeroRegistro.ToString
                                fichada.Registrador = nroMaquinaT.ToString
                                fichada.Evento = evento
                                fichada.idReloj = oReg.IDRegistrador
                                fichada.CantidadFichadas = nroDownloPend

                                'grabo el archivo de fichadas independiente de que se pueda grabar en la base de datos
                                Try
                                    ' A failed file write only marks arCom False. The database
                                    ' insert for the same record still runs.
                                    swArchFichada.WriteLine(Funciones.fFormatearFichadaSalida(fichada, oComunicacionCFG.FormatoSalida))
                                Catch ex As Exception
                                    wLOG.WriteLine(Now & " >>> Error al escribir archivo de fichadas. error: " & ex.Message)
                                    arCom = False
                                End Try

                                ' The log line applies CInt to Numero and Registrador. They come
                                ' from integers in this loop, so the conversion always succeeds
                                ' here.
                                wLOG.WriteLine(Now & " >>> " & Format(CInt(fichada.Numero), "00000") & " " & Fecha_str & " " & Funciones.fHoraIntStr(fichada.Hora) & " " & Format(CInt(fichada.Registrador), "00") & " " & Format(fichada.Evento, "00"))

                                frmPrincipal.lblComInfo.Text = fichada.Numero & " " & fichada.Fecha & " " & Funciones.fHoraIntStr(fichada.Hora)
                                frmPrincipal.lblComInfo.Refresh()
                                frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Descargando", "Reg: " & Format(nroDownloPend, "000") & " - " & Format(CInt(fichada.Numero), "00000") & " " & fichada.Fecha & " " & Funciones.fHoraIntStr(fichada.Hora) & " " & fichada.Registrador & " " & fichada.Evento, 0)

                                'grabo
                                fichada.id = 0 '(de ZK-Standalone) Si hay un error el ID de la tabla employees es cero en caso contrario numero asignado
                                If (fichada.id < 0) Then
                                    nErr += 1 'cuento el error
                                Else 'grabo el registro
                                    'busco el ID de la persona en  mi base
                                    idPersona = fBuscarID("select idpersona as id from personas where per_numero = " & fichada.Numero, oCNX)
                                    Try
                                        ' Records that fControlFichadaDuplicada accepts are
                                        ' written in order: first to fichadas with status 'N',
                                        ' then to Transacciones, then to the secondary database.
                                        If Not fControlFichadaDuplicada(fichada, oCNX) Then
                                            cmdINSERT.Connection = oCNX
                                            If oCNX.State = ConnectionState.Closed Then
                                                oCNX.Open()
                                            End If

                                            ' fichada_hora holds the integer minutes and
                                            ' fichada_fecha the yyyyMMdd text. The number,
                                            ' registrador and event are inserted as quoted
                                            ' strings.
                                            cmdINSERT.CommandText = "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, " & _
                                                "fichada_evento, fichada_estado, fichada_idpersona, fichada_idreloj) values (" & _
                                                "'" & fichada.Fecha & "'," & fichada.Hora & "," & _
                                                "'" & fichada.Numero & "'," & _
                                                "'" & fichada.Registrador & "'," & _
                                                "'" & fichada.Evento & "'," & _
                                                "'N'," & _
                                                idPersona & "," & _
                                                fichada.idReloj & ")"
                                            cmdINSERT.ExecuteNonQuery()
                                            ' The record is counted as saved once fichadas accepts
                                            ' it. If the Transacciones insert that follows fails,
                                            ' the count stays but arCom drops to False.
                                            nroFichada += 1

                                            cmdINSERT.CommandText = "insert into Transacciones (fecha, hora, legajo, idreloj, idES) " & _
                                            "values ('" & fichada.FechaSTR & "'," & _
                                                        "'" & fichada.HoraSTR & "'," & _
                                                        "" & fichada.Numero & "," & _
                                                        "" & fichada.idReloj & "," & _
                                                        "" & fichada.Evento & ")"
                                            ' Transacciones takes the display forms: dd/MM/yyyy
                                            ' and HH:mm as strings, with the number and event
                                            ' unquoted.
                                            cmdINSERT.ExecuteNonQuery()

                                            'grabo las fichadas en Ralmedex
                                            If oSistemaCFG.serverCC.Length > 0 Then
                                                ' The secondary write passes cnxFS even when the
                                                ' connection above failed to open. The serverCC test
                                                ' is the only guard here.
                                                fGrabar_Ralmedex(fichada, cnxFS)
                                            End If
                                        Else
                                            ' Duplicates are counted here, and the clearing rule
                                            ' uses this count when every record read was already
                                            ' stored.
                                            NumeroFichadasDuplicadas += 1
                                            wLOG.WriteLine(Now & " >>>>> Duplicada" & fichada.Fecha)
                                            frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Duplicada", "Reg: " & Format(nroDownloPend, "000") & " - " & Format(CInt(fichada.Numero), "00000") & " " & fichada.Fecha & " " & Funciones.fHoraIntStr(fichada.Hora) & "; NumReg: " & fichada.Registrador & "; RegID: " & fichada.idReloj & "; Evto: " & fichada.Evento, 2)
                                        End If
                                    Catch ex As Exception
                                        ' An exception in the duplicate check or in either insert
                                        ' is logged and shown, and it marks arCom False. The loop
                                        ' then continues with the next record.
                                        wLOG.WriteLine(Now & " >>> Error al grabar un registro. Error: " & ex.Message)
                                        frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "No graba", ex.Message, 1)
                                        arCom = False
                                    End Try
                                End If

                            Loop
                            ' The summary compares the device count, records read, rows inserted
                            ' and duplicates for this clock.
                            wLOG.WriteLine(Now & " >>> Total fichadas = Inicializadas:  " & nDellIni & ". Fichadas leidas: " & nroDownloPend & ". Grabadas: " & nroFichada & ". Duplicadas: " & NumeroFichadasDuplicadas)
                            frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Fin", "Total fichadas = Inicializadas: " & nDellIni & ". Fichadas leidas: " & nroDownloPend & ". Grabadas: " & nroFichada & ". Duplicadas: " & NumeroFichadasDuplicadas, 2)
                        Else
                            ' ReadAllGLogData returned False. A zero device count is reported as
                            ' an empty clock and sets arCom False, so nothing is cleared.
                            ' Otherwise, only a non-zero SDK error code marks arCom False.
                            If nDellIni = 0 Then 'No hay registros en el equipo
                                frmPrincipal.lblComInfo.Text = "Equipo " & oReg.Descripcion & " sin registraciones"
                                frmPrincipal.lblComInfo.Refresh()
                                wLOG.WriteLine(Now & " >>> Equipo sin registraciones")
                                frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Inicializando", "Equipo sin registraciones", 2)
                                arCom = False
                            Else
                                objeto.GetLastError(ErrorCode)
                                If ErrorCode <> 0 Then
                                    wLOG.WriteLine(Now & " >>> Error leyendo registrador. Error: " & ErrorCode & " " & FuncionesZK.fDescripcionErrorCode(ErrorCode))
                                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Inicializando", "Error: " & ErrorCode & " " & FuncionesZK.fDescripcionErrorCode(ErrorCode), 1)
                                    arCom = False
                                End If
                            End If
                        End If

                    ElseIf oReg.Modelo = "2" And oReg.EsLector = False Then
                        ' Model "2" loads the log with ReadGeneralLogData and reads it with the
                        ' SSR variant, which returns the user id as text.
                        If objeto.ReadGeneralLogData(NumeroMaquina) Then

                            wLOG.WriteLine(Now & " >>> Descargando fichadas ...")
                            frmPrincipal.lblComEstado.Text = "Descargando de: " & oReg.Descripcion
                            frmPrincipal.lblComEstado.Refresh()

                            nroDownloPend = 0
                            nroFichada = 0
                            NumeroFichadasDuplicadas = 0

                            ' This variant also returns seconds and a work code. Neither is stored
                            ' in the record.
                            Do While (objeto.SSR_GetGeneralLogData(NumeroMaquina, NumeroUsuario, _
                                           modoVerificacion, evento, _
                                           Año, Mes, Dia, Hora, Minutos, _
                                           Segundos, codigoTrabajo))

                                My.Application.DoEvents()
                                nroDownloPend += 1

                                fichada.Fecha = Format(Año, "0000") & Format(Mes, "00") & Format(Dia, "00")
                                fichada.Hora = Hora * 60 + Minutos
                                fichada.FechaSTR = Format(Dia, "00") & "/" & Format(Mes, "00") & "/" & Format(Año, "0000")
                                fichada.HoraSTR = Format(Hora, "00") & ":" & Format(Minutos, "00")
                                fichada.Numero = NumeroUsuario
                                ' Registrador here is the configured clock number, not a value
                                ' taken from the record.
                                fichada.Registrador = oReg.Numero
                                fichada.Evento = evento
                                fichada.idReloj = oReg.IDRegistrador
                                fichada.CantidadFichadas = nroDownloPend

                                'grabo el archivo de fichadas independiente de que se pueda grabar en la base de datos
                                swArchFichada.WriteLine(Funciones.fFormatearFichadaSalida(fichada, oComunicacionCFG.FormatoSalida))

                                ' Unlike model "1", the file write above is outside any Try.
                                ' CInt(fichada.Numero) on the string id also throws for a
                                ' non-numeric id. Either error reaches the outer catch, which ends
                                ' the run for all remaining clocks.
                                wLOG.WriteLine(Now & " >>> " & Format(CInt(fichada.Numero), "00000") & " " & fichada.FechaSTR & " " & Funciones.fHoraIntStr(fichada.Hora) & " " & Format(CInt(fichada.Registrador), "00") & " " & fichada.Evento)

                                ' The label shows the person number, yyyyMMdd date, formatted
                                ' time, clock number and a fixed " 20" suffix.
                                frmPrincipal.lblComInfo.Text = fichada.Numero & " " & fichada.Fecha & " " & Funciones.fHoraIntStr(fichada.Hora) & " " & fichada.Registrador & " 20"
                                frmPrincipal.lblComInfo.Refresh()
                                frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Descargando", "Reg: " & Format(nroDownloPend, "000") & " - " & Format(CInt(fichada.Numero), "00000") & " " & fichada.Fecha & " " & Funciones.fHoraIntStr(fichada.Hora) & " " & fichada.Registrador & " " & fichada.Evento, 0)

                                'grabo
                                fichada.id = 0 '(de ZK-Standalone) Si hay un error el ID de la tabla employees es cero en caso contrario numero asignado
                                If (fichada.id < 0) Then
                                    nErr += 1 'cuento el error
                                Else 'grabo el registro
                                    'busco el ID de la persona en  mi base
                                    idPersona = fBuscarID("select idpersona as id from personas where per_numero = " & CInt(fichada.Numero), oCNX)
                                    Try

                                        If Not fControlFichadaDuplicada(fichada, oCNX) Then
                                            cmdINSERT.Connection = oCNX
                                            If oCNX.State = ConnectionState.Closed Then
                                                oCNX.Open()
                                            End If

                                            ' The number goes in as the "?" positional OleDb
                                            ' parameter. OleDb binds parameters by position, so
                                            ' the "@numero" name has no effect.
                                            cmdINSERT.CommandText = "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, " & _
                                                        "fichada_evento, fichada_estado, fichada_idpersona, fichada_idreloj) values (" & _
                                                        "'" & fichada.Fecha & "'," & fichada.Hora & "," & _
                                                        "?," & _
                                                        "'" & fichada.Registrador & "'," & _
                                                        "'" & fichada.Evento & "'," & _
                                                        "'N'," & _
                                                        idPersona & "," & _
                                                        fichada.idReloj & ")"
                                            ' The parameters are cleared before and after the
                                            ' insert, because cmdINSERT is reused next for
                                            ' Transacciones, which has no placeholders.
                                            cmdINSERT.Parameters.Clear()
                                            cmdINSERT.Parameters.AddWithValue("@numero", fichada.Numero)
                                            cmdINSERT.ExecuteNonQuery()
                                            cmdINSERT.Parameters.Clear()
                                            nroFichada += 1

                                            ' legajo is written as the integer form of the user
                                            ' id, while fichada_numero kept the original string.
                                            cmdINSERT.CommandText = "insert into Transacciones (fecha, hora, legajo, idreloj, idES) " & _
                                            "values ('" & fichada.FechaSTR & "'," & _
                                                     "'" & fichada.HoraSTR & "'," & _
                                                     "" & CInt(fichada.Numero) & "," & _
                                                     "" & fichada.idReloj & "," & _
                                                     "" & fichada.Evento & ")"
                                            cmdINSERT.ExecuteNonQuery()

                                            'grabo las fichadas en Ralmedex
                                            If oSistemaCFG.serverCC.Length > 0 Then
                                                fGrabar_Ralmedex(fichada, cnxFS)
                                            End If
                                        Else
                                            NumeroFichadasDuplicadas += 1
                                            wLOG.WriteLine(Now & " >>>>> Duplicada" & fichada.Fecha)
                                            frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Duplicada", "Reg: " & Format(nroDownloPend, "000") & " - " & Format(CInt(fichada.Numero), "00000") & " " & fichada.Fecha & " " & Funciones.fHoraIntStr(fichada.Hora) & "; NumReg: " & fichada.Registrador & "; RegID: " & fichada.idReloj & "; Evto: " & fichada.Evento, 2)
                                        End If
                                    Catch ex As Exception
                                        ' Unlike model "1", a failed record here is only logged,
                                        ' with no monitor item. arCom still drops to False.
                                        wLOG.WriteLine(Now & " >>> Error al grabar un registro. Error " & ex.Message)
                                        arCom = False
                                    End Try
                                End If
                            Loop
                            wLOG.WriteLine(Now & " >>> Total fichadas = Inicializadas: " & nDellIni & ". Fichadas leidas: " & nroDownloPend & ". Grabadas: " & nroFichada & ". Duplicadas: " & NumeroFichadasDuplicadas)
                            frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Fin", "Total fichadas = Inicializadas: " & nDellIni & ". Fichadas leidas: " & nroDownloPend & ". Grabadas: " & nroFichada & ". Duplicadas: " & NumeroFichadasDuplicadas, 2)
                        Else
                            If nDellIni = 0 Then 'No hay registros en el equipo
                                frmPrincipal.lblComInfo.Text = "Equipo " & oReg.Descripcion & " sin registraciones"
                                frmPrincipal.lblComInfo.Refresh()
                                wLOG.WriteLine(Now & " >>> Equipo sin registraciones")
                                frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Inicializando", "Equipo sin registraciones", 2)
                                arCom = False
                            Else
                                objeto.GetLastError(ErrorCode)
                                If ErrorCode <> 0 Then
                                    wLOG.WriteLine(Now & " >>> Error leyendo registrador. Error: " & ErrorCode & " " & FuncionesZK.fDescripcionErrorCode(ErrorCode))
                                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Inicializando", "Error: " & ErrorCode & " " & FuncionesZK.fDescripcionErrorCode(ErrorCode), 1)
                                    arCom = False
                                End If
                            End If
                        End If
                    ElseIf oReg.EsLector Then
                        ' Reader clocks download nothing, but the device count is copied into
                        ' nroDownloPend. The clearing step then sees nDellIni = nroDownloPend and
                        ' clears when arCom is True.
                        nroDownloPend = nDellIni
                    End If

                    'Envio por FTP el archivo de fichadas
                    If oComunicacionCFG.EnvioFTP = "S" And nroFichada > 0 Then
                        swArchFichada.Close()
                        resultado = Funciones.EnviarArchivoFTP(RutaSTR, oComunicacionCFG)
                        If resultado = "OK" Then
                            wLOG.WriteLine(Now & " >>> Envio del archivo " & RutaSTR & " por FTP con exito")
                            frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Envio FTP", "Se envio el archivo " & RutaSTR & " con exito", 0)
                        Else
                            arCom = False
                            wLOG.WriteLine(Now & " >>> Error en el envio FTP. Detalle: " & resultado)
                            frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Envio FTP", "Error de envio, archivo: " & oReg.Archivo & ". Error: " & resultado, 1)
                        End If
                    Else
                        frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Envio FTP", "No se envia " & RutaSTR & ". Archivo vacio o solo con ficadas duplicadas", 0)
                        wLOG.WriteLine(Now & " >>> Envio del archivo " & RutaSTR & " por FTP. No se envia, el archivo vacio o todas las fichadas son duplicadas")
                    End If

                    'borro las fichadas leidas
                    If oComunicacionCFG.Borrar And oReg.Borrar And nroDownloPend > 0 Then
                        '---- Verifico que la cantidad de registraciones actuales sea la misma que cuando comenze el proceso
                        objeto.GetDeviceStatus(NumeroMaquina, 6, nDell)
                        ' Clearing is refused when the count taken now differs from the one taken
                        ' after connecting. The difference means records exist that this run did
                        ' not read.
                        If nDellIni <> nDell Then
                            wLOG.WriteLine(Now & " >>> No se borran las registraciones.Se hicieron fichadas mientras se estaba leyendo.")
                            frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Borrando", "No se borran las registraciones. Se hicieron fichadas mientras se estaba leyendo.", 2)
                        Else
                            ' The first rule clears when every counted record was read. The second
                            ' rule clears when every counted record was inserted, or when every
                            ' record read was a duplicate. For example, with 10 counted and 8
                            ' read, all 8 duplicates satisfy the second rule. Each rule still
                            ' requires arCom.
                            If nDellIni = nroDownloPend Then
                                If arCom Then
                                    frmPrincipal.lblComEstado.Text = "Borrando fichadas leidas ..."
                                    frmPrincipal.lblComInfo.Text = "Reloj " & oReg.Descripcion
                                    frmPrincipal.lblComEstado.Refresh()
                                    frmPrincipal.lblComInfo.Refresh()

                                    ' The device is disabled while its log is cleared and then
                                    ' enabled again. nDellIni is zeroed to match the empty log.
                                    objeto.EnableDevice(NumeroMaquina, False)
                                    objeto.ClearGLog(NumeroMaquina)
                                    objeto.EnableDevice(NumeroMaquina, True)
                                    nDellIni = 0
                                    wLOG.WriteLine(Now & " >>> Borrado de registraciones OK")
                                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Borrando", "Registraciones borradas con exito", 0)
                                Else
                                    wLOG.WriteLine(Now & " >>> No se borran las registraciones porque hubieron errores en la descarga.")
                                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Borrando", "No se borran las registraciones porque hubieron errores en la descarga.", 2)
                                End If
                            ElseIf (nDellIni = nroFichada And nroFichada > 0) Or (nroDownloPend = NumeroFichadasDuplicadas) Then
                                If arCom Then
                                    frmPrincipal.lblComEstado.Text = "Borrando fichadas leidas ..."
                                    frmPrincipal.lblComInfo.Text = "Reloj " & oReg.Descripcion
                                    frmPrincipal.lblComEstado.Refresh()
                                    frmPrincipal.lblComInfo.Refresh()

                                    objeto.EnableDevice(NumeroMaquina, False)
                                    objeto.ClearGLog(NumeroMaquina)
                                    objeto.EnableDevice(NumeroMaquina, True)
                                    nDellIni = 0
                                    wLOG.WriteLine(Now & " >>> Borrado de registraciones OK")
                                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Borrando", "Registraciones borradas con exito", 0)
                                Else
                                    wLOG.WriteLine(Now & " >>> No se borran las registraciones porque hubieron errores en la descarga.")
                                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Borrando", "No se borran las registraciones porque hubieron errores en la descarga.", 2)
                                End If
                            Else
                                ' No rule matched, so the counts are logged to explain why the
                                ' device log is kept.
                                wLOG.WriteLine(Now & " >>> No se borran las registraciones. Inicializadas: " & nDellIni & ". Leidas: " & nroDownloPend & ". Grabados: " & nroFichada & ".")
                                frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Borrando", "No se borran las registraciones. Fichadas inicializadas: " & nDellIni & ". Fichadas leidas: " & nroDownloPend & ".", 2)
                            End If
                        End If
                    Else
                        ' The notice is shown only when something was read but clearing is off,
                        ' for the station or for this clock.
                        If nroDownloPend > 0 Then
                            wLOG.WriteLine(Now & " >>> No se borran los registros, no esta activada esta funcion.")
                            frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Borrando", "No se borran las registraciones. No esta activa la funcion.", 2)
                        End If
                    End If

                    'Si es tiene que actualizar la hora y la fecha del registrador
                    If oComunicacionCFG.ActualizarFechaHora = True Then
                        ' The device clock is set for every connected clock when this option is
                        ' on, whatever the download results were.
                        objeto.SetDeviceTime(CInt(oReg.Numero))
                        wLOG.WriteLine(Now & " >>> Se actualizo la fecha y hora del registrador.")
                        frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Actualizando fecha/hora", "Se actualiza la fecha y hora del registrador por parametros de comunicacion.", 0)

                    End If

                Else 'error de conexion
                    ' This branch runs only when the connect call returned False without throwing.
                    ' A thrown exception was handled above with a jump to lFin.
                    objeto.GetLastError(ErrorCode)
                    frmPrincipal.pAgregarItmMonitoreo(Now, oReg.Descripcion, "Conectando", "Error en la conexion. Error: " & ErrorCode & " " & FuncionesZK.fDescripcionErrorCode(ErrorCode), 1)
                    wLOG.WriteLine(Now & " >>> Error en la conexion. Error: " & ErrorCode & " " & FuncionesZK.fDescripcionErrorCode(ErrorCode))

                    frmPrincipal.lblComEstado.Text = ""
                    frmPrincipal.lblComInfo.Text = "Reloj " & oReg.Descripcion & " error en la lectura"
                    frmPrincipal.lblComEstado.Refresh()
                    frmPrincipal.lblComInfo.Refresh()

                End If
                '-----------------------------------------------------------------------
                'Desconecto
                '-----------------------------------------------------------------------
                objeto.Disconnect()

' lFin is reached both after Disconnect and by the jumps above. Those jumps skip Disconnect, and
' here only the file writer is closed.
lFin:
                '-----------------------------------------------------------------------
                'cierro el archivo de fichadas del registrador leido
                '------------------------------------------------------------------------
                If swArchFichada IsNot Nothing Then swArchFichada.Close()
            Loop
            ' The reader is closed only on normal completion. If the outer catch runs, the reader
            ' stays open.
            dr.Close()

        Catch ex As Exception
            ' Any error that reaches here ends the loop over the remaining clocks. The monitor
            ' item takes its description from the module-level oRegistrador, not from the clock
            ' being read.
            wLOG.WriteLine(Now & " ** Error en rutina pLeerReloj. Error: " & ex.Message)
            If swArchFichada IsNot Nothing Then swArchFichada.Close()
            frmPrincipal.pAgregarItmMonitoreo(Now, oRegistrador.Descripcion, "error", ex.Message, 1)
            oComunicacionCFG.ComunicacionEnEjecucion = False

            frmPrincipal.lblComEstado.Text = ""
            frmPrincipal.lblComInfo.Text = "Error en la lectura. Fin"
            frmPrincipal.lblComEstado.Refresh()
            frmPrincipal.lblComInfo.Refresh()
        End Try

        ' cnxFS is closed only if the secondary database is configured and the connection is
        ' actually open.
        If oSistemaCFG.serverCC.Length > 0 Then
            If cnxFS.State = ConnectionState.Open Then
                cnxFS.Close()
            End If
        End If

        ' The log writer is closed only here, after the secondary connection. Nothing else in the
        ' routine closes it.
        wLOG.Close()
        ' The in-progress flag is cleared after a normal run as well as after the outer catch,
        ' which also cleared it.
        oComunicacionCFG.ComunicacionEnEjecucion = False

    End Sub

#End Region

End Module
