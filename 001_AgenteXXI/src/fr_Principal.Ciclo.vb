' Runs the agent's polling loop. It first sizes the per-clock error counters and loads this
' station's active clocks of models 3 to 6. Then, on each pass, it prunes old log files and visits
' every clock in turn: connect, send an optional access-setup command, initialize in steps, check
' and synchronize the clock's time, read punches into a file and the database, erase them on the
' clock, download visits and process pending commands. Each device step is retried, and exhausted
' retries raise that clock's counters in ErrTec, which fire a technical alert when they reach
' their thresholds. IniciarCiclo sets the started controls and the Iniciado flag and then calls
' Ciclo, which keeps looping until DetenerCiclo clears the flag; the FinCiclo block then restores
' the stopped controls.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar

Imports System.Text
Imports System.Math
Imports System.IO.File
Imports System.IO

Partial Public Class fr_Principal
    Inherits System.Windows.Forms.Form

    Public Sub Ciclo()

        ' difMin holds the clock's time difference in minutes as left by InicializarA; it is reset
        ' to 0 before each call so a value from the previous clock is never tested.
        Dim difMin As Integer
        Dim reiniciar As Boolean
        Dim FalsoBD As String

        ' The literal used for false in the rel_Activo filters depends on the database: a
        ' PostgreSQL boolean column compares with false, the other backend with 0. It is
        ' concatenated into both clock queries below.
        If AgEstacion.tipoBD = "postreSQL" Then
            FalsoBD = "false"
        Else
            FalsoBD = "0"
        End If

        reiniciar = False
        ' sCmdSeteoAcceso starts empty on each run and is filled only when a clock has a stored
        ' access-setup command (see the rewrite after it is sent).
        sCmdSeteoAcceso = ""
        LogArc(" ========== " & Now() & " Inicia el ciclo real de actividad ...")

        ' A negative station id means the station has not been configured, so nothing can be
        ' filtered by station; the run ends here and FinCiclo restores the stopped controls.
        If AgEstacion.Id < 0 Then
            LogMon("", "", "", "", "Debe definir esta Estación (Configuración).", 1)
            DetenerCiclo()
            GoTo FinCiclo
        End If

        Try
            ' The highest id among active clocks of every station, not just this one, sizes ErrTec
            ' so that any clock loaded below can index it directly by idReloj.
            datRel = New OleDb.OleDbDataAdapter("SELECT MAX(idReloj) as MaxId FROM Registradores WHERE NOT (rel_Activo = " & FalsoBD & ")", cnnGral)
            dstRel = New DataTable
            datRel.Fill(dstRel)
            ' MAX over no active rows returns a database null, which becomes 0, so ErrTec gets a
            ' single row.
            If VarType(dstRel.Rows(0).Item(0)) = VariantType.Null Then
                MaxIdRel = 0
            Else
                MaxIdRel = CType(dstRel.Rows(0).Item(0), Short)
            End If
            datRel = Nothing
            dstRel = Nothing
        Catch ex As Exception
            LogArc(" ========== " & Now() & " Error al obtener id reloj mas alto. Error: " & ex.Message)
            ' The system-modal box waits until it is dismissed; only then is the agent stopped.
            MsgBox("Se ha producido el siguiente error al obtener" & vbLf & "la lista de relojes (MaxId):" & vbLf & vbLf & ex.Message & vbLf & vbLf & "Contáctese con soporte técnico:", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Error al iniciar el Agente")
            DetenerCiclo()
            GoTo FinCiclo
        End Try

        ' ErrTec is indexed (idReloj, kind): column 0 counts communication failures, 1 clock-time
        ' errors and 2 reads with erroneous punches. ReDim without Preserve zeroes every counter
        ' each time Ciclo starts; for example MaxIdRel = 12 gives rows 0 to 12 with three counters
        ' each.
        ReDim ErrTec(MaxIdRel, 2)
        'Obtengo los registradores actualmente activos de esta estación
        Try
            ' Only active clocks of this station with models 3 to 6 are loaded, ordered by id. The
            ' table is read once, so clocks added or deactivated later are not seen until the
            ' cycle is restarted.
            datRel = New OleDb.OleDbDataAdapter("SELECT * FROM Registradores WHERE NOT (rel_Activo = " & FalsoBD & ")  AND rel_estacion = " & AgEstacion.Id & " AND rel_modelo IN('3', '4', '5', '6') " & "ORDER BY idReloj ASC", cnnGral)
            dstRel = New DataTable
            datRel.Fill(dstRel)
        Catch ex As Exception
            LogArc(" ========== " & Now() & " Error al obtener la lista de relojes. Error: " & ex.Message)
            MsgBox("Se ha producido el siguiente error al obtener" & vbLf & "la lista de relojes (Lista):" & vbLf & vbLf & ex.Message & vbLf & vbLf & "Contáctese con soporte técnico:", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Error al iniciar el Agente")
            DetenerCiclo()
            GoTo FinCiclo
        End Try

        ' With no clocks there is nothing to poll, so the agent stops instead of running an empty
        ' loop.
        If dstRel.Rows.Count < 1 Then
            LogMon("", "", "", "", "No hay registradores para esta estación", 1)
            DetenerCiclo()
            GoTo FinCiclo
        End If

        LogArc(" ========== " & Now() & " Inicio WHILE del ciclo")
        ' Each pass prunes old logs and then visits every clock. The loop ends when DetenerCiclo
        ' clears Iniciado, which is checked here and after each completed clock.
        Do While Iniciado
            'Control de los logs antiguos - Inicio
            Dim debugBorradas As Integer = 0
            Dim nombreArchivosBorrados As String = ""
            debugBorradas = 0
            Try
                Dim appPath As String = My.Application.Info.DirectoryPath
                Dim logDeb = My.Computer.FileSystem.GetFiles(appPath, FileIO.SearchOption.SearchTopLevelOnly, "Tareas*.*")
                Dim Dias As Integer = 0
                ' Dias becomes the negative age limit, so Now plus Dias is the cutoff. With
                ' sysAntiguedadLogs = 7, a Debug_ or Tareas file last written 8 days ago is on or
                ' before the cutoff and is deleted; one written 6 days ago is kept.
                Dias = Dias - sysAntiguedadLogs
                logDeb = My.Computer.FileSystem.GetFiles(appPath, FileIO.SearchOption.SearchTopLevelOnly, "Debug_*.*")
                For Each Archivo As String In logDeb
                    Dim fechoy As DateTime
                    fechoy = Now()
                    If fechoy.AddDays(Dias) >= GetLastWriteTime(Archivo) Then
                        File.Delete(Archivo)
                        nombreArchivosBorrados &= Archivo & ", "
                        debugBorradas += 1
                    End If
                Next
                ' The Tareas list is taken again after the Debug_ pass and pruned with the same
                ' cutoff.
                logDeb = My.Computer.FileSystem.GetFiles(appPath, FileIO.SearchOption.SearchTopLevelOnly, "Tareas*.*")
                For Each Archivo As String In logDeb
                    Dim fechoy As DateTime
                    fechoy = Now()
                    If fechoy.AddDays(Dias) >= GetLastWriteTime(Archivo) Then
                        File.Delete(Archivo)
                        nombreArchivosBorrados &= Archivo & ", "
                        debugBorradas += 1
                    End If
                Next
            Catch ex As Exception
                ' Any error shows a warning and ends the pruning for this pass, but the clocks are
                ' still polled; files already deleted stay in the count and the summary below.
                MessageBox.Show(ex.Message, "Depuracion logs antiguos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
            ' The summary is written only when something was deleted, so passes with nothing to
            ' prune leave no trace in the log.
            If debugBorradas > 0 Then
                LogArc("*******************************************")
                LogArc("CONTROL LOGS ANTIGUOS. Dias antiguedad: " & sysAntiguedadLogs)
                LogArc("=========== " & Now() & ": Se depuraron " & debugBorradas)
                LogArc("=========== " & Now() & ": Archivo/s depurado/s: " & nombreArchivosBorrados)
                LogArc("*******************************************")
            End If
            'Control de los logs antiguos - Final

            'PROCESAR LOS RELOJES
            For i As Short = 0 To dstRel.Rows.Count - 1
                'Seteo datos del reloj actual
                With RelAct
                    ' RelAct is shared state: it is overwritten for each clock and describes only
                    ' the one being processed.
                    .Descripcion = dstRel.Rows(i).Item("rel_Descripcion")
                    .Nro = Trim(CType(dstRel.Rows(i).Item("rel_Numero"), String))
                    .Id = CType(dstRel.Rows(i).Item("IdReloj"), Short)
                    .TipoCom = CType(dstRel.Rows(i).Item("rel_Tipo_Comunicacion"), Short) 'TCP/IP o PUERTO SERIE
                    .Ip = Trim(CType(dstRel.Rows(i).Item("rel_IP"), String))
                    .PuertoTCP = CType(dstRel.Rows(i).Item("rel_TCP"), Integer)
                    .PuertoCom = CType(dstRel.Rows(i).Item("rel_Serie"), String)
                    .Velocidad = CType(dstRel.Rows(i).Item("rel_Velocidad"), String)
                    .Archivo = CType(dstRel.Rows(i).Item("rel_Archivo"), String)
                    .Modelo = CType(dstRel.Rows(i).Item("rel_modelo"), String)
                End With

                ' RegCom is the connection label used in every log line for this clock:
                ' address:port for TCP/IP (type 1), otherwise serial port and speed, e.g. COM1
                ' (9600).
                If RelAct.TipoCom = "1" Then
                    RegCom = RelAct.Ip & ":" & RelAct.PuertoTCP
                Else
                    RegCom = RelAct.PuertoCom & " (" & RelAct.Velocidad & ")"
                End If

                LogArc(Format(Now, "dd/MM/yyyy HH:mm:ss") & " | Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion & " - [ " & RegCom & "]")
                LogArc("-------------------------------------------------------------")
                LogDebug(Format(Now, "dd/MM/yyyy HH:mm:ss") & " | Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion & " - [ " & RegCom & "]")
                LogDebug("-------------------------------------------------------------")
                ' Retry pattern used for each device step: up to SysRetrys + 1 attempts, leaving
                ' early on success. If every attempt fails, the For leaves v_Retrys at SysRetrys +
                ' 1, which the next test detects; with SysRetrys = 2 there are three attempts and
                ' v_Retrys ends at 3.
                For v_Retrys = 0 To SysRetrys
                    If Conectar() Then
                        Exit For
                    End If
                Next
                If v_Retrys > SysRetrys Then
                    ' Failures add to the no-communication counter. The alert fires only when the
                    ' counter equals SysETSinCom exactly, so it is raised once as the threshold is
                    ' reached rather than on every later failure.
                    ErrTec(RelAct.Id, 0) = ErrTec(RelAct.Id, 0) + 1
                    EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom) = " & ErrTec(RelAct.Id, 0), ErrCod.Alerta)
                    LogArc("Conectando: Se supero la cantidad de reintentos! E.T.(SinCom) = " & ErrTec(RelAct.Id, 0))
                    If ErrTec(RelAct.Id, 0) = SysETSinCom Then
                        LogArc("*** ALERTA TÉCNICA: Sin Comunicación ***")
                        AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion, 0)
                    End If
                    GoTo NextReloj
                End If
                'TENGO LOS COMANDOS:
                Dim dstSeteo As DataTable
                Dim Comando As String
                Dim CmdTemp As String
                Dim datCmd As OleDb.OleDbDataAdapter
                Try
                    ' An optional access-setup command stored for this clock is sent before
                    ' initialization.
                    datCmd = New OleDb.OleDbDataAdapter("SELECT * FROM comandos WHERE cmd_idreloj = " & RelAct.Id & " AND cmd_descripcion = 'SETEO TIPO ACCESO'", cnnGral)
                    dstSeteo = New DataTable
                    datCmd.Fill(dstSeteo)
                    If dstSeteo.Rows.Count > 0 Then
                        CmdTemp = dstSeteo.Rows(0).Item("cmd_comando")
                        ' Frame: STX, the letter R, the stored text and ETX, followed by the XOR
                        ' value CalcularXOR computes over the frame built so far.
                        Comando = STX & "R" & CmdTemp & ETX
                        Comando &= CalcularXOR(Comando)
                        For v_Retrys = 0 To SysRetrys
                            If EnviarComando(Comando, "SeteTipoAcceso-ReNumerar") Then
                                Exit For
                            End If
                        Next
                        ' A failed send still raises the no-communication counter and may fire the
                        ' alert.
                        If v_Retrys > SysRetrys Then
                            ErrTec(RelAct.Id, 0) = ErrTec(RelAct.Id, 0) + 1
                            EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0), ErrCod.Alerta)
                            LogArc("Envío de Comandos: Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0))
                            If ErrTec(RelAct.Id, 0) = SysETSinCom Then
                                LogArc("*** ALERTA TÉCNICA: Sin Comunicación ***")
                                AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion, 0)
                            End If
                            'Aca NO salgo porque el comando no es imprescindible
                        End If
                        ' The adapter's Fill leaves a closed connection closed, so it is opened
                        ' before the command executes directly on it.
                        If cnnGral.State = ConnectionState.Closed Then
                            cnnGral.Open()
                        End If
                        ' The stored command is rewritten as its third character followed by
                        ' characters 2 to 7: for cmd_comando = "ABCDEFG" the result is "CBCDEFG".
                        ' This runs whether or not the send above succeeded.
                        sCmdSeteoAcceso = Mid(CType(dstSeteo.Rows(0).Item("cmd_comando"), String), 3, 1) & Mid(CType(dstSeteo.Rows(0).Item("cmd_comando"), String), 2, 6)
                        ' OleDb uses positional ? placeholders, so the parameters must be added in
                        ' this order whatever their names.
                        SQLQuery = "UPDATE comandos SET cmd_comando = ? WHERE idComando = ?"
                        cmdGral = New OleDb.OleDbCommand(SQLQuery, cnnGral)
                        cmdGral.Parameters.AddWithValue("@cmd_comando", sCmdSeteoAcceso)
                        cmdGral.Parameters.AddWithValue("@idComando", dstSeteo.Rows(0).Item("idComando"))
                        Try
                            cmdGral.ExecuteNonQuery()
                        Catch ex As Exception
                            EdtMon("Error borrando comando - Error: " & ex.Message, ErrCod.Alerta)
                            ' After a failed update the clock is still processed; only the monitor
                            ' and log report the command step as aborted.
                            LogArc("Envío de Comandos: Enviando " & dstSeteo.Rows(0).Item("cmd_Descripcion") & " | ASCII=" & Comando & " | HEX=" & StrToHex(Comando) & " | Resultado = Error Borrando comando de la BD - Error: " & ex.Message)
                            LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Procesar Comandos ", "Abortado", 0)
                            LogArc("Procesar Comandos: Abortado!")
                        End Try
                    End If
                Catch ex As Exception
                    ' Any other error while reading or preparing the command row stops the whole
                    ' agent, not just this clock.
                    MsgBox("Se ha producido el siguiente error al obtener" & vbLf & "comandos de renumerar relojes:" & vbLf & vbLf & ex.Message & vbLf & vbLf & "Contáctese con soporte técnico:", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Error al leer comando para re-numerar central chekin")
                    DetenerCiclo()
                    GoTo FinCiclo
                End Try
                difMin = 0
                For v_Retrys = 0 To SysRetrys
                    ' InicializarA receives difMin; its value after the call is what the time
                    ' check further down tests.
                    If InicializarA(difMin) Then
                        Exit For
                    End If
                Next
                If v_Retrys > SysRetrys Then
                    ErrTec(RelAct.Id, 0) = ErrTec(RelAct.Id, 0) + 1
                    EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0), ErrCod.Alerta)
                    LogArc("Inicializando (A): Se supero la cantidad de reintentos! E.T.(SinCom) = " & ErrTec(RelAct.Id, 0))
                    If ErrTec(RelAct.Id, 0) = SysETSinCom Then
                        LogArc("*** ALERTA TÉCNICA: Sin Comunicación ***")
                        AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion, 0)
                    End If
                    ' From here on the connection is open, so each failure exit disconnects before
                    ' moving on.
                    Call Desconectar()
                    GoTo NextReloj
                End If

                'RESET BUFFER DE ENTRADA
                Dim CmdEnv As String
                Dim LongRsp As Short
                CmdEnv = "ACK"
                LongRsp = 0
                ' ACK with an expected reply length of 0 clears the input buffer between
                ' initialization steps; its result is not checked.
                Call Enviar(CmdEnv, LongRsp, Respuesta)

                For v_Retrys = 0 To SysRetrys
                    If InicializarB() Then
                        Exit For
                    End If
                Next
                If v_Retrys > SysRetrys Then
                    ErrTec(RelAct.Id, 0) = ErrTec(RelAct.Id, 0) + 1
                    EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0), ErrCod.Alerta)
                    LogArc("Inicializando (B): Se supero la cantidad de reintentos! E.T.(SinCom) = " & ErrTec(RelAct.Id, 0))
                    If ErrTec(RelAct.Id, 0) = SysETSinCom Then
                        LogArc("*** ALERTA TÉCNICA: Sin Comunicación ***")
                        AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion, 0)
                    End If
                    Call Desconectar()
                    GoTo NextReloj
                End If


                'RESET BUFFER DE ENTRADA
                CmdEnv = "ACK"
                LongRsp = 0
                Call Enviar(CmdEnv, LongRsp, Respuesta)

                'Aprovecho el ciclo del Inicializando para cancelar la lectura
                If AgEstacion.anularINID = "N" Then
                    For v_Retrys = 0 To SysRetrys
                        If InicializarD() Then
                            Exit For
                        End If
                    Next
                    If v_Retrys > SysRetrys Then
                        ErrTec(RelAct.Id, 0) = ErrTec(RelAct.Id, 0) + 1
                        EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0), ErrCod.Alerta)
                        LogArc("Inicializando (B): Se supero la cantidad de reintentos! E.T.(SinCom) = " & ErrTec(RelAct.Id, 0))
                        If ErrTec(RelAct.Id, 0) = SysETSinCom Then
                            LogArc("*** ALERTA TÉCNICA: Sin Comunicación ***")
                            AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion, 0)
                        End If
                        Call Desconectar()
                        Continue For
                    End If
                End If

                ' Time check: a positive difference over SysDifMax means the clock is out of time,
                ' and a negative one means its date and time are incoherent; both add to counter
                ' 1. With SysDifMax = 5, difMin = 7 is out of time and synchronized only if
                ' SincroAuto is on, while difMin = -1 is always synchronized.
                If difMin > SysDifMax Or difMin < 0 Then
                    ErrTec(RelAct.Id, 1) = ErrTec(RelAct.Id, 1) + 1
                    If difMin < 0 Then
                        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Reloj Fuera de Hora", "Fecha y hora Incoherente!", 1)
                        LogArc("Inicializando (A): Fecha y Hora Incoherente! E.T.(FueHor) = " & ErrTec(RelAct.Id, 1))
                        If ErrTec(RelAct.Id, 1) = SysETFueHor Then
                            LogArc("*** ALERTA TÉCNICA: Fuera de Hora (Fecha y Hora Incoherente!) ***")
                            AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion & " | Fecha y hora incoherente", 1)
                        End If
                    Else
                        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Reloj Fuera de Hora", "Diferencia " & difMin & " min | E.T.(FueHor)= " & ErrTec(RelAct.Id, 1), 1)
                        LogArc("Inicializando (A): Reloj fuera de hora! - Diferencia: " & difMin & " - E.T.(FueHor) = " & ErrTec(RelAct.Id, 1))
                        If ErrTec(RelAct.Id, 1) = SysETFueHor Then
                            LogArc("*** ALERTA TÉCNICA: Fuera de Hora ***")
                            AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion & " | Diferencia: " & difMin & " minutos", 1)
                        End If
                    End If
                    If SincroAuto Or difMin < 0 Then
                        For v_Retrys = 0 To SysRetrys
                            If Sincronizar() Then
                                Exit For
                            End If
                        Next
                        ' A failed synchronization counts as a communication failure, not as a
                        ' time error.
                        If v_Retrys > SysRetrys Then
                            ErrTec(RelAct.Id, 0) = ErrTec(RelAct.Id, 0) + 1
                            EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0), ErrCod.Alerta)
                            LogArc("Sincronizando: Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0))
                            If ErrTec(RelAct.Id, 0) = SysETSinCom Then
                                LogArc("*** ALERTA TÉCNICA: Sin Comunicación ***")
                                AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion, 0)
                            End If
                            Call Desconectar()
                            Continue For
                        End If
                    End If
                End If 'Difmin
                ' Punches are read, saved and erased only when CantRegs is positive.
                If Int(CantRegs) > 0 Then
                    LogArc("Leyendo " & CantRegs & " fichadas...")
                    For v_Retrys = 0 To SysRetrys
                        If LeerFichadas() Then
                            Exit For
                        End If
                    Next
                    If v_Retrys > SysRetrys Then
                        ErrTec(RelAct.Id, 0) = ErrTec(RelAct.Id, 0) + 1
                        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Leer fichadas", "Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0), 1)
                        LogArc("Leer fichadas: Se supero la cantidad de reintentos! E.T.(SinCom) = " & ErrTec(RelAct.Id, 0))
                        If ErrTec(RelAct.Id, 0) = SysETSinCom Then
                            LogArc("*** ALERTA TÉCNICA: Sin Comunicación ***")
                            AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion, 0)
                        End If
                        Call Desconectar()
                        Continue For
                    Else
                        LogArc("Leyendo Fichadas: " & ProgresoLectura)
                        ' A successful read that reported erroneous punches adds to counter 2,
                        ' alerting when it reaches SysETFicErr.
                        If CantErr > 0 Then
                            ErrTec(RelAct.Id, 2) = ErrTec(RelAct.Id, 2) + 1
                            If ErrTec(RelAct.Id, 2) = SysETFicErr Then
                                LogArc("*** ALERTA TÉCNICA: Fichadas Erróneas ***")
                                AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion, 2)
                            End If
                        End If
                    End If

                    'Grabar BD
                    LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Grabando en archvo", RelAct.Archivo, 0)
                    LogArc("Grabando en archivo: " & RelAct.Archivo)
                    ' If the file cannot be written, the database insert and the erase are
                    ' skipped, so the punches remain on the clock for a later pass.
                    If Not GrabarArchivo() Then
                        GoTo NextReloj
                    End If
                    ' GrabarBD's result is not checked. The insert is settled below: committed
                    ' only after the clock has been erased, rolled back if erasing fails.
                    GrabarBD()
                    'Borrado
                    For v_Retrys = 0 To SysRetrys
                        If BorrarReloj() Then
                            Exit For
                        End If
                    Next
                    If v_Retrys > SysRetrys Then
                        ErrTec(RelAct.Id, 0) = ErrTec(RelAct.Id, 0) + 1
                        EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom) = " & ErrTec(RelAct.Id, 0), ErrCod.Alerta)
                        LogArc("Borrando: Se supero la cantidad de reintentos! E.T.(SinCom) = " & ErrTec(RelAct.Id, 0))
                        txnGral.Rollback() 'Si tengo error al borrar, tengo que deshacer el INSERT, porque sino en el próximo barrido de lectura puedo tener la tabla con logs repetidos!
                        cmdGral = Nothing
                        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Insertando en BD", "Deshecho", 0)
                        LogArc("Insertando en BD: ROLLBACK")
                        If ErrTec(RelAct.Id, 0) = SysETSinCom Then
                            LogArc("*** ALERTA TÉCNICA: Sin Comunicación ***")
                            AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion, 0)
                        End If
                    Else
                        Try
                            If AgEstacion.tipoBD = "postreSQL" Then
                                'Si lo dejo pasara que se cierra las transaccion con el close del datareader en la function BasePostgreSQL.pggs_Read(oConn)
                            Else
                                txnGral.Commit()
                            End If
                            ' cmdGral is released after the commit, the rollback and a failed
                            ' commit alike.
                            cmdGral = Nothing
                            LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Insertando en BD", "Confirmado", 0)
                            LogArc("Insertando en BD: COMMIT")
                        Catch ex As Exception
                            ' The dialog blocks the cycle. A failed commit is logged as an error
                            ' and the pending transaction is rolled back.
                            MessageBox.Show(ex.Message)
                            LogArc(Now() & " error = " & ex.Message)
                            LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Insertando en BD", "Error: " & ex.Message, 1)
                            LogArc("Insertando en BD: Error en COMMIT")
                            Try
                                ' An error from the rollback itself is ignored so processing of
                                ' the clock can go on.
                                txnGral.Rollback()
                            Catch
                            End Try
                            cmdGral = Nothing
                        End Try
                    End If
                End If

                'BAJAR VISITAS
                If CantRegs > 0 Then
                    ' Visits are downloaded only when there were records, and EdtMon shows OK only
                    ' if that succeeds.
                    If BajasVisitas() Then
                        EdtMon("OK", ErrCod.Normal)
                    End If
                End If

                'Procesar comandos
                ProcesarComandos()

                Call Desconectar()
                LogArc("")
                LogDebug("")
                ' Checking the flag after each clock lets a stop request end the pass early
                ' instead of waiting for the remaining clocks.
                If Not Iniciado Then
                    Exit For
                End If
' Target of the GoTo exits. Paths that reach it this way skip the stop check above, so a pending
' stop is seen after a later clock or at the top of the Do loop.
NextReloj:
            Next
            ' Pausa(200) separates one pass over the clocks from the next.
            Pausa(200)
        Loop

' Reached both when the loop ends after a stop request and by GoTo from every setup failure; it
' puts the controls back in the stopped state, undoing IniciarCiclo and DetenerCiclo.
FinCiclo:
        txt_InfoEstado.Text = "Detenido"
        lnk_IniDet.Text = "Iniciar"
        img_Estado.Image = iml_Estado.Images(0)

        ' Re-enabling the lnk_IniDet link undoes DetenerCiclo, which disabled it while the stop
        ' was pending.
        lnk_IniDet.Links(0).Enabled = True
        lnk_Config.Links(0).Enabled = True
        lnk_Salir.Links(0).Enabled = True

        mnu_Agente.Items("mnu_Iniciar").Enabled = True
        mnu_Agente.Items("mnu_Salir").Enabled = True
        lnk_IniDet.LinkBehavior = Windows.Forms.LinkBehavior.HoverUnderline
        lnk_Config.LinkBehavior = Windows.Forms.LinkBehavior.HoverUnderline
        lnk_Salir.LinkBehavior = Windows.Forms.LinkBehavior.HoverUnderline
        nfy_Agente.Icon = icn_AgDetenido.Icon
        If reiniciar Then
            IniciarCiclo()
        End If

    End Sub

    ''' <summary>
    ''' Puts the controls in the started state (the reverse of FinCiclo) and runs Ciclo, which
    ''' returns only when the agent stops.
    ''' </summary>
    Public Sub IniciarCiclo()
        ' Iniciado must be set before Ciclo runs, because its Do loop runs only while it is true.
        Iniciado = True
        txt_InfoEstado.Text = "Iniciado"
        lnk_IniDet.Text = "Detener"
        ' Image 2 marks the started state; FinCiclo uses 0 and DetenerCiclo uses 1.
        img_Estado.Image = iml_Estado.Images(2)

        lnk_Config.Links(0).Enabled = False
        lnk_Salir.Links(0).Enabled = False

        mnu_Agente.Items("mnu_Iniciar").Enabled = False
        mnu_Agente.Items("mnu_Salir").Enabled = False
        lnk_Config.LinkBehavior = Windows.Forms.LinkBehavior.NeverUnderline
        lnk_Salir.LinkBehavior = Windows.Forms.LinkBehavior.NeverUnderline
        nfy_Agente.Icon = icn_AgIniciado.Icon
        Ciclo()
    End Sub

    ''' <summary>
    ''' Only asks Ciclo to stop. It stops after the clock in progress, and FinCiclo restores the
    ''' controls.
    ''' </summary>
    Public Sub DetenerCiclo()
        ' Ciclo also calls this before jumping to FinCiclo on setup errors, where the stopping
        ' state set here is immediately replaced by the stopped one.
        Iniciado = False
        txt_InfoEstado.Text = "Deteniendo..."
        img_Estado.Image = iml_Estado.Images(1)
        ' The start/stop link is disabled so a second click cannot arrive while the stop is
        ' pending; FinCiclo re-enables it.
        lnk_IniDet.Links(0).Enabled = False
        lnk_IniDet.LinkBehavior = Windows.Forms.LinkBehavior.NeverUnderline
    End Sub
End Class
