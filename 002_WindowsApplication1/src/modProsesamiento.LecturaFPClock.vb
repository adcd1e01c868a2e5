' Downloads attendance punches from every active fingerprint clock of one station and saves them
' to a text output file and to the database, then can send the file by FTP, clear the clock's log
' and set its time. The single routine walks the registradores rows for the station. For each
' device it prepares the output file and connects through the frmPrincipal.regFPClock control. It
' then loops over the log records, writing each one to the file, to the fichadas and Transacciones
' tables and, when a secondary server is configured, to that second connection. Progress goes to
' an hourly log file and to the main form's labels and monitoring list. The shared flag
' General.oComunicacionCFG.ComunicacionEnEjecucion is raised at the start and lowered at the end
' or on a fatal error.
Imports System.Data.OleDb
Imports System.IO

Partial Module modProsesamiento

    ''' <summary>
    ''' idEstacion is concatenated into the device query, so only rows with that rel_estacion are
    ''' read. The per-device state (counts, output writer, success flag) lives in locals reused
    ''' across devices, so each one must be reset before a device's download.
    ''' </summary>
    Public Sub pLeerRelojesFP_CLOCKC(ByVal idEstacion As Long)

        Dim MyCmd As New OleDbCommand
        Dim MyCmd1 As New OleDbCommand
        Dim my_reader As OleDbDataReader
        Dim Conn As New OleDbConnection

        ' Set by GetDeviceStatus right after connecting and logged as the number of stored
        ' punches. It is compared with CantidadDeFichadas2, the count read again before deleting,
        ' to detect punches made during the download.
        Dim CantidadDeFichadas As Integer  'Cantidad de fichadas que tiene cada reloj
        Dim CantidadDeFichadas2 As Integer
        Dim CantidadFichadasInvalidas As Integer
        ' Records read from the device and records actually inserted. Both are reset per device
        ' and, together with the duplicate count, decide whether the device log may be wiped.
        Dim CantidadFichadasLeidasEnReloj As Integer
        Dim CantidadFichadasGrabadas As Integer

        Dim objFichada As New cFichada

        Dim strIDAcceso As String

        'Archivo de salida
        Dim SwFichada As StreamWriter
        Dim strArchivoSalida As String

        ' Raised before any work and cleared at both exits of the routine. Per the comment, the
        ' buttons rely on it so they do not start a read while this one runs.
        General.oComunicacionCFG.ComunicacionEnEjecucion = True 'Para que los botones no lean

        Dim strResultadoEnvioFTP As String
        Dim lngIDPersona As Long
        Dim ArchivoEnviado As Boolean

        'Logs
        Dim LogLectura As StreamWriter
        Dim nombreArchivoLog As String
        strIDAcceso = ""
        ' There is one log file per hour because the name carries the date and hour. A run at
        ' 14:05 writes into the file stamped -14, and append mode lets several runs in that hour
        ' share it. The LOGS folder must already exist, because the StreamWriter constructor does
        ' not create it.
        nombreArchivoLog = My.Application.Info.DirectoryPath + "\LOGS\" + "lectura-" + Format(Now, "yyyyMMdd-HH") + ".log"
        LogLectura = New StreamWriter(nombreArchivoLog, True)
        LogLectura.WriteLine()
        frmPrincipal.lblComInfo.Visible = True
        frmPrincipal.lblComInfo.Refresh()

        CantidadDeFichadas = 0
        CantidadDeFichadas2 = 0

        ' A secondary connection is opened only when a server name is configured. A failure is
        ' logged and shown with the password masked, and the routine carries on with the main
        ' database.
        If General.oSistemaCFG.serverCC.Length > 0 Then
            Try
                'Conexion con la base de Ralmedex
                If General.oSistemaCFG.motorCC = "" Then General.oSistemaCFG.motorCC = "PostgreSQL"
                Select Case General.oSistemaCFG.motorCC
                    Case "SQL-Server"
                        Conn.ConnectionString = "Provider=SQLOLEDB;Server=" & General.oSistemaCFG.serverCC & ";Database=" & General.oSistemaCFG.bdCC & ";Uid=" & General.oSistemaCFG.userCC & ";Pwd=" & General.oSistemaCFG.passCC & ";"
                    Case "PostgreSQL"
                        Conn.ConnectionString = "Provider=PostgreSQL OLE DB Provider;Data Source=" & General.oSistemaCFG.serverCC & ";location=" & General.oSistemaCFG.bdCC & ";User ID=" & General.oSistemaCFG.userCC & ";password=" & General.oSistemaCFG.passCC & ";"
                    Case "Oracle"
                        ' For Oracle the database name goes into Data Source and the server name
                        ' is not used.
                        Conn.ConnectionString = "Provider=msdaora;Data Source=" & General.oSistemaCFG.bdCC & ";User Id=" & General.oSistemaCFG.userCC & ";Password=" & General.oSistemaCFG.passCC & ";"
                    Case "Firebird"
                    Case Else
                        Conn.ConnectionString = "Provider=PostgreSQL OLE DB Provider;Data Source=" & General.oSistemaCFG.serverCC & ";location=" & General.oSistemaCFG.bdCC & ";User ID=" & General.oSistemaCFG.userCC & ";password=" & General.oSistemaCFG.passCC & ";"
                End Select
                Conn.Open()
            Catch ex As Exception
                ' Replace swaps the password text in the connection string for asterisks before
                ' the string reaches the log or the monitoring list.
                LogLectura.WriteLine(Now & " >>> Error al conectarse a base Ralmedex. Datos = " & Replace(Conn.ConnectionString, General.oSistemaCFG.passCC, "****") & ". Error = " & ex.Message)
                frmPrincipal.pAgregarItmMonitoreo(Now, "--", "Conectando BD", " ConectionString = " & Replace(Conn.ConnectionString, General.oSistemaCFG.passCC, "****") & ". Error = " & ex.Message, 1)
            End Try
        End If


        Try
            LogLectura.WriteLine(Now & " Abriendo lista de relojes Cronos FPC de la estacion")
            MyCmd.Connection = General.oCNX
            ' General.oCNX is the shared main connection. It is opened here if closed, and checked
            ' again before each insert.
            If General.oCNX.State = ConnectionState.Closed Then General.oCNX.Open()
            ' SQL Server receives the flag as the quoted literal 'true', while other engines get
            ' the bare keyword. Only models '8' and 'A' are picked up by this routine.
            If General.oSistemaCFG.tipoBD = "SQL-Server" Then
                MyCmd.CommandText = "select * from registradores where rel_activo = 'true' and rel_estacion = " & idEstacion & " and (rel_modelo = '8' or rel_modelo = 'A')"
            Else
                MyCmd.CommandText = "select * from registradores where rel_activo = true and rel_estacion = " & idEstacion & " and (rel_modelo = '8' or rel_modelo = 'A')"
            End If
            my_reader = MyCmd.ExecuteReader

            ' DoEvents lets the form repaint and react while the long per-device work runs on the
            ' UI thread. Setting registradosActivos marks that at least one device row was found.
            While my_reader.Read = True
                My.Application.DoEvents()
                General.oComunicacionCFG.registradosActivos = True
                Dim registrador As New cRegistrador
                registrador.Archivo = my_reader("rel_archivo")
                ' A NULL rel_borrar counts as no deletion, so clearing a clock needs an explicit
                ' true on the device as well as the global Borrar option.
                If Not IsDBNull(my_reader("rel_borrar")) Then
                    registrador.Borrar = my_reader("rel_borrar")
                Else
                    registrador.Borrar = False
                End If

                registrador.Descripcion = my_reader("rel_descripcion")
                registrador.Clave = my_reader("rel_clave")
                registrador.IDRegistrador = my_reader("idreloj")
                registrador.IP = Trim(my_reader("rel_ip"))
                registrador.Modelo = my_reader("rel_modelo")
                registrador.Numero = my_reader("rel_numero")
                registrador.serie = my_reader("rel_serie")
                registrador.TCP = my_reader("rel_tcp")
                registrador.TipoComunicacion = my_reader("rel_tipo_comunicacion")
                registrador.Velocidad = my_reader("rel_velocidad")
                registrador.EsLector = my_reader("rel_eslector")
                LogLectura.WriteLine(Now & " > Registrador: " & registrador.Descripcion)

                frmPrincipal.lblComEstado.Text = "Conectando con: " + registrador.Descripcion
                frmPrincipal.lblComEstado.Refresh()
                frmPrincipal.lblComInfo.Refresh()

                frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Comienzo", "Mod: " + Funciones.fTextoModelo(registrador.Modelo) + "  - IP: " + registrador.IP + "  - esLector: " & registrador.EsLector, 0)

                'Archivo de salida
                strArchivoSalida = registrador.Archivo
                ' FormatoSalida picks the file. '3' creates a new file per run, named with the
                ' minute, in the folder of the configured file. 'S' creates one in the application
                ' folder, named with the date and second. Any other value appends to the
                ' configured rel_archivo.
                If General.oComunicacionCFG.FormatoSalida = "3" Then
                    strArchivoSalida = (System.IO.Path.GetDirectoryName(registrador.Archivo)) + "\RELOJ_" + Format(Now, "yyyyMMddHHmm") + ".txt"
                ElseIf General.oComunicacionCFG.FormatoSalida = "S" Then
                    strArchivoSalida = My.Application.Info.DirectoryPath + "\AR_2011_" + Format(Now, "yyyyMMdd") + "_" + Format(Now, "HHmmss") + ".txt"
                Else
                    strArchivoSalida = registrador.Archivo
                End If
                Try
                    LogLectura.WriteLine(Now & " > Abriendo archivo de salida de fichadas: " & strArchivoSalida)
                    frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Archivo", strArchivoSalida, 0)
                    ' Size rotation: a file over 512000 bytes is copied to a name suffixed with
                    ' the current date and minute and then deleted, so the writer below starts a
                    ' fresh file.
                    If My.Computer.FileSystem.FileExists(strArchivoSalida) AndAlso My.Computer.FileSystem.GetFileInfo(strArchivoSalida).Length > 512000 Then
                        My.Computer.FileSystem.CopyFile(strArchivoSalida, strArchivoSalida + "-" + Format(Now, "yyyyMMdd-HHmm"))
                        My.Computer.FileSystem.DeleteFile(strArchivoSalida)
                        LogLectura.WriteLine(Now & " > Renombrando por control de tamano a " & strArchivoSalida + "-" + Format(Now, "yyyyMMdd-HHmm"))
                    End If
                    ' Opened in append mode. The writer stays open for the whole download and is
                    ' closed on each path that continues this device.
                    SwFichada = New StreamWriter(strArchivoSalida, True)
                Catch ex As Exception
                    LogLectura.WriteLine(Now & " > Error al abrir archivo " & strArchivoSalida & ". Verifique. Error: " & ex.Message)
                    frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Archivo", strArchivoSalida & ". Error: " & ex.Message, 1)
                    ' Without an output file the device is skipped before any connection attempt,
                    ' so the port close at the end of the loop body is not reached for it.
                    Continue While
                End Try

                Dim puerto As Integer = Funciones.fNumeroPuerto(registrador.serie)
                Dim numero As Integer = registrador.Numero
                Dim velocidad As Integer = registrador.Velocidad
                Dim tcp As Integer = registrador.TCP
                Dim clave As Integer = registrador.Clave

                Dim blnResultadoConexion As Boolean = False
                Try
                    ' The IP, TCP port and key are set first. OpenCommPort with the device number
                    ' is tried only if that succeeds, so blnResultadoConexion stays False when
                    ' either step fails.
                    If frmPrincipal.regFPClock.SetIPAddress(Trim(registrador.IP), tcp, registrador.Clave) = True Then
                        blnResultadoConexion = frmPrincipal.regFPClock.OpenCommPort(numero)
                    End If
                Catch ex As Exception
                    ' An exception while connecting fetches the control's last error code for the
                    ' log and monitor, closes the output file and moves on to the next device row.
                    Dim errorCode1 As Integer
                    frmPrincipal.regFPClock.GetLastError(errorCode1)
                    LogLectura.WriteLine(Now & " >>> Error conectando con el registrador. ErrorCode: " & errorCode1 & " - " & fDescripcionErrorCode(errorCode1) & ". Exception.message: " & ex.Message)
                    frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Error conectando: ", "Codigo error: " & errorCode1 & " - " & fDescripcionErrorCode(errorCode1) & ". Mensaje excepcion: " & ex.Message, 1)
                    SwFichada.Close()
                    Continue While
                End Try

                If blnResultadoConexion Then
                    ' Starts True for each connected device. Any database error, an empty or
                    ' failed log load, or an FTP failure clears it, and both deletion branches
                    ' require it to still be True.
                    ArchivoEnviado = True
                    ' The count read here becomes the baseline for the deletion checks further
                    ' down.
                    frmPrincipal.regFPClock.GetDeviceStatus(numero, 6, CantidadDeFichadas)


                    frmPrincipal.lblComEstado.Text = "Leyendo datos de: " + registrador.Descripcion
                    frmPrincipal.lblComEstado.Refresh()
                    frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Conectando", "Conectado con exito", 0)

                    frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Inicialzando", "Cantidad de fichadas: " & CantidadDeFichadas, 0)
                    CantidadFichadasLeidasEnReloj = 0
                    CantidadFichadasGrabadas = 0
                    Dim idEnroll As Integer
                    Dim anio As Integer
                    Dim mes As Integer
                    Dim dia As Integer
                    Dim hora As Integer
                    Dim minuto As Integer
                    Dim verifyMode As Integer
                    Dim workCode As Integer
                    Dim intervalo As Integer
                    Dim botonAdicional As Integer
                    Dim nCantidadDuplicadas As Integer

                    'Descargar acc LOG
                    If registrador.EsLector = False Then
                        ' ReadAllGLogData loads the log into the control. GetAllGLogDataWithSecond
                        ' then hands back one record per call through its ByRef arguments and
                        ' returns False after the last one.
                        If frmPrincipal.regFPClock.ReadAllGLogData(numero) = True Then
                            LogLectura.WriteLine(Now & " >>> Descargando fichadas ...")

                            frmPrincipal.lblComEstado.Text = "Descargando de: " + registrador.Descripcion
                            frmPrincipal.lblComEstado.Refresh()
                            CantidadFichadasLeidasEnReloj = 0
                            CantidadFichadasGrabadas = 0
                            nCantidadDuplicadas = 0
                            Dim verifyMode1 As Integer
                            Dim botonAdicional1 As Integer
                            While frmPrincipal.regFPClock.GetAllGLogDataWithSecond(numero, botonAdicional, idEnroll, workCode, verifyMode, intervalo, verifyMode1, anio, mes, dia, hora, minuto, botonAdicional1) = True
                                My.Application.DoEvents()
                                CantidadFichadasLeidasEnReloj = CantidadFichadasLeidasEnReloj + 1
                                LogLectura.WriteLine("Datos recibidos = idEnroll: " & idEnroll & ", anio: " & anio & ", mes: " & mes & ", dia: " & dia & ", hora: " & hora & " min: " & minuto)
                                ' Fecha is yyyyMMdd with zero padding, FechaSTR is dd/MM/yyyy and
                                ' HoraSTR is HH:mm. Hora is minutes since midnight, so 14:35 gives
                                ' 14*60+35 = 875.
                                objFichada.Fecha = Format(anio, "0000") + Format(mes, "00") + Format(dia, "00")
                                objFichada.Hora = hora * 60 + minuto
                                objFichada.FechaSTR = Format(dia, "00") + "/" + Format(mes, "00") + "/" + Format(anio, "0000")
                                objFichada.HoraSTR = Format(hora, "00") + ":" + Format(minuto, "00")
                                objFichada.Numero = idEnroll
                                objFichada.Registrador = registrador.Numero
                                ' The event stored with the punch comes from verifyMode1, not from
                                ' verifyMode.
                                objFichada.Evento = verifyMode1
                                objFichada.idReloj = registrador.IDRegistrador
                                ' Holds the running position of this record in the current
                                ' download: 1 for the first, 2 for the second, and so on.
                                objFichada.CantidadFichadas = CantidadFichadasLeidasEnReloj

                                ' Every record read is written to the output file before the
                                ' duplicate check, so the file also contains punches that are
                                ' later skipped as duplicates.
                                SwFichada.WriteLine(Funciones.fFormatearFichadaSalida(objFichada, General.oComunicacionCFG.FormatoSalida))

                                LogLectura.WriteLine(Now & " >>> " & Format(CInt(objFichada.Numero), "00000") & " " & strIDAcceso & " " & fHoraIntStr(objFichada.Hora) & " " & Format(CInt(objFichada.Registrador), "00") & " " & objFichada.Evento)

                                frmPrincipal.lblComInfo.Text = objFichada.Numero & " " & objFichada.Fecha & " " & fHoraIntStr(objFichada.Hora) & " " & objFichada.Registrador & " 20"
                                frmPrincipal.lblComInfo.Refresh()
                                frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Descargando", "Reg: " + Format(CantidadFichadasLeidasEnReloj, "000") + " - " + Format(CInt(objFichada.Numero), "00000") + " " + objFichada.Fecha + " " + fHoraIntStr(objFichada.Hora) + " " + objFichada.Registrador + " " + objFichada.Evento, 0)

                                'Buscar ID de fichada
                                objFichada.id = 0
                                If objFichada.id < 0 Then
                                    CantidadFichadasInvalidas = CantidadFichadasInvalidas + 1
                                Else
                                    ' Maps the device's enrollment number to idpersona through
                                    ' personas.per_numero. The result is stored in the fichadas
                                    ' row.
                                    lngIDPersona = fBuscarID("select idpersona as id from personas where per_numero = " + objFichada.Numero, General.oCNX)
                                    'Grabar en la base de datos
                                    Dim trnFichada As OleDbTransaction = Nothing
                                    Try
                                        ' Punches judged duplicates by fControlFichadaDuplicada
                                        ' against the main database are counted and reported, but
                                        ' are neither inserted nor written to the secondary
                                        ' server.
                                        If Not fControlFichadaDuplicada(objFichada, General.oCNX) Then
                                            MyCmd1.Connection = General.oCNX
                                            If General.oCNX.State = ConnectionState.Closed Then General.oCNX.Open()
                                            ' Both inserts share one transaction, so a punch lands
                                            ' in fichadas and Transacciones together or not at
                                            ' all. New fichadas rows get estado 'N'.
                                            trnFichada = General.oCNX.BeginTransaction()
                                            MyCmd1.Transaction = trnFichada
                                            MyCmd1.CommandText = "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, fichada_estado, fichada_idpersona, fichada_idreloj) values ('" & objFichada.Fecha & "'," & objFichada.Hora & ",'" & objFichada.Numero & "','" & objFichada.Registrador & "','" & objFichada.Evento & "','N'," & lngIDPersona & "," & objFichada.idReloj & ")"
                                            MyCmd1.ExecuteNonQuery()

                                            CantidadFichadasGrabadas = CantidadFichadasGrabadas + 1

                                            'transaccion nueva
                                            MyCmd1.CommandText = "insert into Transacciones (fecha, hora, legajo, idreloj, idES) values ('" & objFichada.FechaSTR & "','" & objFichada.HoraSTR & "'," & objFichada.Numero & "," & objFichada.idReloj & "," & objFichada.Evento & ")"
                                            MyCmd1.ExecuteNonQuery()
                                            trnFichada.Commit()
                                            trnFichada = Nothing

                                            ' The secondary write runs after the commit and
                                            ' outside the transaction. An exception there is
                                            ' caught below with nothing left to roll back, but it
                                            ' still clears ArchivoEnviado.
                                            If General.oSistemaCFG.serverCC.Length > 0 Then
                                                fGrabar_Ralmedex(objFichada, Conn)
                                            End If
                                        Else
                                            nCantidadDuplicadas = nCantidadDuplicadas + 1
                                            LogLectura.WriteLine(Now & " >>>>> Duplicada" & objFichada.Fecha)
                                            frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Duplicada", "Reg: " + Format(CantidadFichadasLeidasEnReloj, "000") + " - " + Format(CInt(objFichada.Numero), "00000") + " " + objFichada.Fecha + " " + fHoraIntStr(objFichada.Hora) + "; NumReg: " + objFichada.Registrador + "; RegID: " & objFichada.idReloj & "; Evto: " + objFichada.Evento, 2)
                                        End If
                                    Catch ex As Exception
                                        ' An insert error rolls back the open transaction and
                                        ' clears ArchivoEnviado, so the device log is kept. The
                                        ' While loop then continues with the next record.
                                        LogLectura.WriteLine(Now & " >>> Error al grabar un registro. Error " & ex.Message)
                                        If trnFichada IsNot Nothing Then trnFichada.Rollback()
                                        ArchivoEnviado = False
                                    End Try

                                End If


                            End While
                            LogLectura.WriteLine(Now & " >>> Total fichadas = Inicializada: " & CantidadDeFichadas & ". Leidas: " & CantidadFichadasLeidasEnReloj & ". Grabadas: " & CantidadFichadasGrabadas & ". Duplicadas: " & nCantidadDuplicadas & ".")
                            frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Fin", "Total fichadas = Inicializadas: " & CantidadDeFichadas & ". Leidas: " & CantidadFichadasLeidasEnReloj & ". Grabadas: " & CantidadFichadasGrabadas & ". Duplicadas: " & nCantidadDuplicadas & ".", 0)
                        Else
                            ' When the log load fails, a zero count from GetDeviceStatus is
                            ' treated as an empty device and clears ArchivoEnviado. Otherwise a
                            ' non-zero last error code is reported and clears it, while a zero
                            ' code leaves it True.
                            If CantidadDeFichadas = 0 Then
                                'Sin fichadas para leer
                                frmPrincipal.lblComInfo.Text = "Equipo " + registrador.Descripcion + " sin registraciones"
                                frmPrincipal.lblComInfo.Refresh()
                                LogLectura.WriteLine(Now & " >>> Equipo sin registraciones")
                                frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Inicializando", "Equipo sin registraciones", 2)
                                ArchivoEnviado = False
                            Else
                                Dim errorCode As Integer
                                frmPrincipal.regFPClock.GetLastError(errorCode)
                                If errorCode <> 0 Then
                                    LogLectura.WriteLine(Now & " >>> Error leyendo registrador. Error: " & errorCode & " " & fDescripcionErrorCode(errorCode))
                                    frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Inicializando", "Error: " & errorCode & " " & fDescripcionErrorCode(errorCode), 1)
                                    ArchivoEnviado = False
                                End If
                            End If

                        End If
                    ElseIf registrador.EsLector = True Then
                        ' For reader devices the read count is set to the device count without
                        ' downloading. CantidadFichadasGrabadas stays 0, so no FTP send happens,
                        ' while the deletion checks see read equal to initial.
                        CantidadFichadasLeidasEnReloj = CantidadDeFichadas
                    End If

                    'Cerrar archivo de salida
                    SwFichada.Close()

                    'Envio por FTP
                    If General.oComunicacionCFG.EnvioFTP = "S" Then
                        ' The file is sent only when at least one record was inserted, so a run
                        ' with only duplicates or nothing read does not send. EnviarArchivoFTP
                        ' returns "OK" on success and an error text otherwise, and that text is
                        ' logged.
                        If CantidadFichadasGrabadas > 0 Then
                            strResultadoEnvioFTP = Funciones.EnviarArchivoFTP(strArchivoSalida, General.oComunicacionCFG)
                            If strResultadoEnvioFTP = "OK" Then
                                LogLectura.WriteLine(Now & " >>> Envio del archivo " & strArchivoSalida & " por FTP con exito")
                                frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Envio FTP", "Se envio el archivo " & strArchivoSalida & " con exito", 0)
                            Else
                                ArchivoEnviado = False
                                LogLectura.WriteLine(Now & " >>> Error en el envio FTP. Detalle: " & strResultadoEnvioFTP)
                                frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Envio FTP", "Error de envio, archivo: " & registrador.Archivo & ". Error: " & strResultadoEnvioFTP, 1)
                            End If
                        Else
                            frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Envio FTP", "No se envia " & strArchivoSalida & ". Archivo vacio o solo con ficadas duplicadas", 0)
                            LogLectura.WriteLine(Now & " >>> Envio del archivo " & strArchivoSalida & " por FTP. No se envia, el archivo vacio o todas las fichadas son duplicadas")
                        End If
                    End If

                    'Borrado de registros
                    If General.oComunicacionCFG.Borrar = True And registrador.Borrar And CantidadFichadasLeidasEnReloj > 0 Then
                        frmPrincipal.regFPClock.GetDeviceStatus(numero, 6, CantidadDeFichadas2)
                        If CantidadDeFichadas <> CantidadDeFichadas2 Then
                            LogLectura.WriteLine(Now & " >>> No se borran las registraciones.Se hicieron fichadas mientras se estaba leyendo.")
                            frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Borrando", "No se borran las registraciones. Se hicieron fichadas mientras se estaba leyendo.", 2)
                        ElseIf CantidadDeFichadas = CantidadFichadasLeidasEnReloj Then
                            If ArchivoEnviado Then
                                frmPrincipal.lblComEstado.Text = "Borrando fichadas leidas ..."
                                frmPrincipal.lblComInfo.Text = "Reloj " + registrador.Descripcion
                                frmPrincipal.lblComEstado.Refresh()
                                frmPrincipal.lblComInfo.Refresh()
                                ' The device is called with 0 before EmptyGeneralLogData and with
                                ' -1 after it, the same value sent when the device is closed.
                                ' CantidadDeFichadas is then zeroed.
                                frmPrincipal.regFPClock.EnableDevice(numero, 0)
                                frmPrincipal.regFPClock.EmptyGeneralLogData(numero)
                                frmPrincipal.regFPClock.EnableDevice(numero, -1)
                                CantidadDeFichadas = 0
                                LogLectura.WriteLine(Now & " >>> Borrado de registraciones OK")
                                frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Borrando", "Registraciones borradas con exito", 0)
                            Else
                                LogLectura.WriteLine(Now & " >>> No se borran las registraciones porque hubieron errores en la descarga.")
                                frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Borrando", "No se borran las registraciones porque hubieron errores en la descarga.", 2)
                            End If

                        ElseIf (CantidadFichadasLeidasEnReloj = CantidadFichadasGrabadas And CantidadFichadasGrabadas > 0) Or CantidadFichadasLeidasEnReloj = nCantidadDuplicadas Then
                            If ArchivoEnviado Then
                                frmPrincipal.lblComEstado.Text = "Borrando fichadas leidas ..."
                                frmPrincipal.lblComInfo.Text = "Reloj " + registrador.Descripcion
                                frmPrincipal.lblComEstado.Refresh()
                                frmPrincipal.lblComInfo.Refresh()
                                frmPrincipal.regFPClock.EnableDevice(numero, 0)
                                frmPrincipal.regFPClock.EmptyGeneralLogData(numero)
                                frmPrincipal.regFPClock.EnableDevice(numero, -1)
                                CantidadDeFichadas = 0
                                LogLectura.WriteLine(Now & " >>> Borrado de registraciones OK")
                                frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Borrando", "Registraciones borradas con exito", 0)
                            Else
                                LogLectura.WriteLine(Now & " >>> No se borran las registraciones porque hubieron errores en la descarga.")
                                frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Borrando", "No se borran las registraciones porque hubieron errores en la descarga.", 2)
                            End If

                        Else
                            LogLectura.WriteLine(Now & " >>> No se borran las registraciones. Inicializadas: " & CantidadDeFichadas & ". Leidas: " & CantidadFichadasLeidasEnReloj & ". Grabados: " & CantidadFichadasGrabadas & ".")
                            frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Borrando", "No se borran las registraciones. Fichadas inicializadas: " & CantidadDeFichadas & ". Fichadas leidas: " & CantidadFichadasLeidasEnReloj & ".", 2)
                        End If
                    ElseIf CantidadFichadasLeidasEnReloj > 0 Then
                        LogLectura.WriteLine(Now & " >>> No se borran los registros, no esta activada esta funcion.")
                        frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Borrando", "No se borran las registraciones. No esta activa la funcion.", 2)
                    End If


                    'Actualizacion de Fecha / Hora
                    If General.oComunicacionCFG.ActualizarFechaHora Then
                        ' When configured, SetDeviceTime is called on each connected device after
                        ' the read, whatever the download or deletion outcome.
                        frmPrincipal.regFPClock.SetDeviceTime(numero)
                        LogLectura.WriteLine(Now & " >>> Se actualizo la fecha y hora del registrador.")
                        frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Actualizando fecha/hora", "Se actualiza la fecha y hora del registrador por parametros de comunicacion.", 0)
                    End If
                Else
                    ' The connection failed without an exception. The control's last error is
                    ' reported, the labels show the failure, the output file is closed and no
                    ' records are processed.
                    Dim errorCode2 As Integer
                    frmPrincipal.regFPClock.GetLastError(errorCode2)
                    frmPrincipal.pAgregarItmMonitoreo(Now, registrador.Descripcion, "Conectando", "Error en la conexion. Error: " & errorCode2 & " " & fDescripcionErrorCode(errorCode2), 1)
                    LogLectura.WriteLine(Now & " >>> Error en la conexion. Error: " & errorCode2 & " " & fDescripcionErrorCode(errorCode2))
                    frmPrincipal.lblComEstado.Text = ""
                    frmPrincipal.lblComInfo.Text = "Reloj " + registrador.Descripcion + " error en la lectura"
                    frmPrincipal.lblComEstado.Refresh()
                    frmPrincipal.lblComInfo.Refresh()
                    SwFichada.Close()
                End If

                'Cierre de reloj
                frmPrincipal.regFPClock.EnableDevice(numero, -1)
                frmPrincipal.regFPClock.CloseCommPort()

            End While

            ' registradosActivos is set True only inside the loop above, so False here means no
            ' device row was read in this loop.
            If Not General.oComunicacionCFG.registradosActivos Then
                'Esto no deberia suceder nunca
                'Pero está preparado para eventualidades
                frmPrincipal.pAgregarItmMonitoreo(Now, " --- ", " --- ", "No hay registradores activos", 2)
            End If

            my_reader.Close()

        Catch ex As Exception
            ' Any error outside the per-device handlers aborts the remaining devices. Both command
            ' texts are logged for diagnosis, the reader, output file and port are released, the
            ' run flag is cleared and the labels show the failure.
            LogLectura.WriteLine(Now & " ** Error en rutina pLeerReloj. Error: " & ex.Message & " . CMD: " & MyCmd.CommandText & " . CMD 1: " & MyCmd1.CommandText)
            If my_reader IsNot Nothing AndAlso Not my_reader.IsClosed Then my_reader.Close()
            If SwFichada IsNot Nothing Then SwFichada.Close()
            frmPrincipal.regFPClock.CloseCommPort()
            frmPrincipal.pAgregarItmMonitoreo(Now, General.oRegistrador.Descripcion, "error", ex.Message, 1)
            General.oComunicacionCFG.ComunicacionEnEjecucion = False
            frmPrincipal.lblComEstado.Text = ""
            frmPrincipal.lblComInfo.Text = "Error en la lectura. Fin"
            frmPrincipal.lblComEstado.Refresh()
            frmPrincipal.lblComInfo.Refresh()
        End Try

        ' The secondary connection is closed only if a server was configured and the connection is
        ' actually open.
        If General.oSistemaCFG.serverCC.Length > 0 Then
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End If
        LogLectura.WriteLine(Now & " - Fin proceso de lectura")
        LogLectura.Close()
        ' Cleared last, after the log is closed, so the flag shows the read as finished only once
        ' its resources are released.
        General.oComunicacionCFG.ComunicacionEnEjecucion = False
    End Sub


End Module
