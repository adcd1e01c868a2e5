' Reads attendance punches from every active model '7' clock assigned to one station and stores
' each new punch in the main database. Each punch is also written to a text file, and optionally
' to a second database. For each clock row, the sub opens the output file and connects through
' frmPrincipal.regSBXPC. It then records the device's record count, downloads records one by one
' through GetAllGLogData, closes the file and may send it by FTP. After that it may recount and
' clear the device memory and set the device time, then disconnects. Shared state includes
' oSistemaCFG, oComunicacionCFG, the module connection oCNX, the status labels and the
' ComunicacionEnEjecucion flag, which is held True for the whole run.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Linq
Imports System.IO
Imports System.Net.Mail
Imports ADODB
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Module modProsesamiento

    ''' <summary>
    ''' idEstacion is concatenated into the clock query and picks rows by rel_estacion. The sub
    ''' returns nothing and reports only through the hourly log, the monitoring list and the two
    ''' status labels.
    ''' </summary>
    Public Sub pLeerRelojesSBXPC(ByVal idEstacion As Long)

        Dim rsRelojes As OleDbDataReader
        Dim oCmd As New OleDbCommand
        Dim oCmd1 As New OleDbCommand
        Dim oCnxC As New OleDbConnection
        Dim rel As cRegistrador
        ' One cFichada instance is reused for every record of every clock. Each field is
        ' overwritten per record, and CantidadFichadas carries the running read count.
        Dim fic As New cFichada

        ' iFichInic holds the record count the device reports before the download. The clearing
        ' decision compares it with iFichLeidas, iFichGrabadas and the recount in iFichPreBD.
        Dim iFichInic As Integer
        Dim iFichLeidas As Integer
        Dim iFichGrabadas As Integer
        Dim lIDPersona As Long
        Dim bControlOK As Boolean

        Dim sNomArSalida As String
        Dim oArchTransac As StreamWriter
        Dim oLogComunicacion As StreamWriter
        ' iFichDup counts records that the duplicate check rejected. It is reset only when a
        ' download starts.
        Dim iFichDup As Integer
        Dim iFichDescartadas As Integer
        Dim iRegCod As Integer

        Dim bUsuarioOK As Boolean

        'Inicio variables conexion estilo SSR
        Dim iPuerto As Integer
        Dim iNumReg As Integer
        Dim iVelocidad As Integer
        Dim iTCP As Integer
        Dim iClave As Integer
        Dim idwTMachineNumber As Integer
        Dim idwEnrollNumber As Integer
        Dim idwEMachineNumber As Integer
        Dim idwVerifyMode As Integer
        Dim idwYear As Integer
        Dim idwMonth As Integer
        Dim idwDay As Integer
        Dim idwHour As Integer
        Dim idwMinute As Integer
        Dim idwSecond As Integer
        'Fin variables conexion estilo SSR

        Dim iFichPreBD As Integer

        Dim sResult As String

        ' The flag is set back to False both at the normal end and in the outer Catch.
        General.oComunicacionCFG.ComunicacionEnEjecucion = True

        ' The log name carries the date and hour, and the file is opened in append mode. Runs
        ' within the same hour therefore share one file, and a run that crosses the hour keeps
        ' writing to the file it opened.
        oLogComunicacion = New StreamWriter(My.Application.Info.DirectoryPath & "\LOGS\lectura-" & VB.Format(Now(), "yyyyMMdd-HH") & ".log", True)
        oLogComunicacion.WriteLine()


        frmPrincipal.lblComInfo.Visible = True
        frmPrincipal.lblComInfo.Refresh()

        'Valores iniciales
        iFichInic = 0
        iFichPreBD = 0


        ' The second database is used only when serverCC is non-empty. A failed connection is
        ' logged and the run continues with oCnxC left unopened.
        If oSistemaCFG.serverCC.Length > 0 Then
            Try
                ' An empty engine name defaults to PostgreSQL. Case Else builds the same
                ' PostgreSQL string, so any unlisted engine name is treated the same way.
                If oSistemaCFG.motorCC = "" Then oSistemaCFG.motorCC = "PostgreSQL"

                Select Case oSistemaCFG.motorCC
                    Case "SQL-Server"
                        oCnxC.ConnectionString = "Provider=SQLOLEDB;Server=" & oSistemaCFG.serverCC & ";Database=" & oSistemaCFG.bdCC & ";Uid=" & oSistemaCFG.userCC & ";Pwd=" & oSistemaCFG.passCC & ";"
                    Case "PostgreSQL"
                        oCnxC.ConnectionString = "Provider=PostgreSQL OLE DB Provider;Data Source=" & oSistemaCFG.serverCC & ";location=" & oSistemaCFG.bdCC & ";User ID=" & oSistemaCFG.userCC & ";password=" & oSistemaCFG.passCC & ";"
                    Case "Oracle"
                        oCnxC.ConnectionString = "Provider=msdaora;Data Source=" & oSistemaCFG.bdCC & ";User Id=" & oSistemaCFG.userCC & ";Password=" & oSistemaCFG.passCC & ";"
                    Case "Firebird"
                    Case Else
                        oCnxC.ConnectionString = "Provider=PostgreSQL OLE DB Provider;Data Source=" & oSistemaCFG.serverCC & ";location=" & oSistemaCFG.bdCC & ";User ID=" & oSistemaCFG.userCC & ";password=" & oSistemaCFG.passCC & ";"
                End Select
                oCnxC.Open()
            Catch ex As Exception
                ' The password is replaced with "****" wherever it appears in the connection
                ' string before logging. The empty check matters because String.Replace throws
                ' when the text to find is empty.
                Dim sCnxLog As String = oCnxC.ConnectionString
                If Not String.IsNullOrEmpty(oSistemaCFG.passCC) Then
                    sCnxLog = sCnxLog.Replace(oSistemaCFG.passCC, "****")
                End If
                oLogComunicacion.WriteLine(VB.Now & " >>> Error al conectarse a base ralmedex. Datos = " & sCnxLog & ". Error = " & ex.Message)
                frmPrincipal.pAgregarItmMonitoreo(VB.Now, "--", "Conectando BD", " ConectionString = " & sCnxLog & ". Error = " & ex.Message, 1)
            End Try
        End If

        Try
            oLogComunicacion.WriteLine(VB.Now & " Abriendo lista de relojes Cronos FC de la estacion")
            ' oCNX is the shared module connection. It is opened only if closed, and this sub
            ' never closes it.
            oCmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            ' The SQL Server branch compares rel_activo with the quoted string 'true', while the
            ' others use a boolean literal. Both select only rel_modelo '7' rows.
            If oSistemaCFG.tipoBD = "SQL-Server" Then
                oCmd.CommandText = "select * from registradores where rel_activo = 'true' and rel_estacion = " & idEstacion & " and rel_modelo = '7'"
            Else
                oCmd.CommandText = "select * from registradores where rel_activo = true and rel_estacion = " & idEstacion & " and rel_modelo = '7'"
            End If
            rsRelojes = oCmd.ExecuteReader()

            ' DoEvents, run here and once per downloaded record, keeps the form responsive during
            ' long reads. registradosActivos becomes True as soon as one active clock row is
            ' found.
            Do While rsRelojes.Read() = True
                My.Application.DoEvents()
                oComunicacionCFG.registradosActivos = True
                rel = New cRegistrador
                rel.Archivo = rsRelojes("rel_archivo")

                ' rel_borrar is the only column given a DBNull check; a null there means the clock
                ' is never cleared.
                If Not IsDBNull(rsRelojes("rel_borrar")) Then
                    rel.Borrar = rsRelojes("rel_borrar")
                Else
                    rel.Borrar = False
                End If

                rel.Descripcion = rsRelojes("rel_descripcion")
                rel.Clave = rsRelojes("rel_clave")
                rel.IDRegistrador = rsRelojes("idreloj")
                ' The IP is trimmed here and again in the TCP connect call.
                rel.IP = Trim(rsRelojes("rel_ip"))
                rel.Modelo = rsRelojes("rel_modelo")
                rel.Numero = rsRelojes("rel_numero")
                rel.serie = rsRelojes("rel_serie")
                rel.TCP = rsRelojes("rel_tcp")
                rel.TipoComunicacion = rsRelojes("rel_tipo_comunicacion")
                rel.Velocidad = rsRelojes("rel_velocidad")
                rel.EsLector = rsRelojes("rel_eslector")

                oLogComunicacion.WriteLine(VB.Now & " > Registrador: " & rel.Descripcion)
                frmPrincipal.lblComEstado.Text = "Conectando con: " & rel.Descripcion
                frmPrincipal.lblComEstado.Refresh()
                frmPrincipal.lblComInfo.Refresh()
                frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Comienzo", "Mod: " & fTextoModelo(rel.Modelo) & "  - IP: " & rel.IP & "  - esLector: " & CStr(rel.EsLector), 0)

                sNomArSalida = rel.Archivo
                'Selecciona la carpeta en donde se deja el archivo de fichadas que se lee del reloj.

                'FORMATO FICHERO ESTANDAR DE FICHADAS
                If oComunicacionCFG.FormatoSalida = "3" Then     'Formato txt estandar fichadas
                    ' Format "3" writes a new RELOJ_ file, stamped to the minute, in the folder of
                    ' rel.Archivo. Format "S" writes to the application folder with a stamp to the
                    ' second. Any other format appends to rel.Archivo itself.
                    sNomArSalida = System.IO.Path.GetDirectoryName(rel.Archivo) & "\RELOJ_" & VB.Format(VB.Now, "yyyyMMddHHmm") & ".txt"

                ElseIf oComunicacionCFG.FormatoSalida = "S" Then 'Formato SAP
                    sNomArSalida = My.Application.Info.DirectoryPath & "\AR_2011_" & VB.Format(VB.Now, "yyyyMMdd") & "_" & VB.Format(VB.Now, "HHmmss") & ".txt"

                Else
                    sNomArSalida = rel.Archivo
                End If

                Try
                    oLogComunicacion.WriteLine(VB.Now & " > Abriendo archivo de salida de fichadas: " & sNomArSalida)
                    frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Archivo", sNomArSalida, 0)

                    ' Rotation: a file over 512000 bytes is copied to a name with a -yyyyMMdd-HHmm
                    ' suffix and then deleted, so the StreamWriter below starts a new one.
                    ' CopyFile does not overwrite, so a second rotation within the same minute
                    ' throws and lands in this Catch, skipping the clock.
                    If My.Computer.FileSystem.FileExists(sNomArSalida) Then
                        If My.Computer.FileSystem.GetFileInfo(sNomArSalida).Length > 512000 Then
                            My.Computer.FileSystem.CopyFile(sNomArSalida, sNomArSalida & "-" & VB.Format(VB.Now, "yyyyMMdd-HHmm"))
                            My.Computer.FileSystem.DeleteFile(sNomArSalida)
                            oLogComunicacion.WriteLine(VB.Now & " > Renombrando por control de tamano a " & sNomArSalida & "-" & VB.Format(VB.Now, "yyyyMMdd-HHmm"))
                        End If
                    End If

                    ' The writer appends and stays open through the download. Every later path for
                    ' this clock closes it.
                    oArchTransac = New StreamWriter(sNomArSalida, True)
                Catch exA As Exception
                    oLogComunicacion.WriteLine(VB.Now & " > Error al abrir archivo " & sNomArSalida & ". Verifique. Error: " & exA.Message)
                    frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Archivo", sNomArSalida & ". Error: " & exA.Message, 1)
                    ' Jumps to the end of the loop body, skipping connection and Disconnect, and
                    ' goes on to the next clock row.
                    GoTo siguiente
                End Try

                'COMENZANDO CONEXION ESTILO SBXPC REGISTRADOR
                iPuerto = fNumeroPuerto(rel.serie)
                ' The device parameters are copied into Integer locals for the regSBXPC calls.
                ' fNumeroPuerto derives the serial port from rel.serie.
                iNumReg = rel.Numero
                iVelocidad = rel.Velocidad
                iTCP = rel.TCP
                iClave = rel.Clave

                Try
                    'Leemos el reloj
                    If rel.TipoComunicacion = 0 Then
                        ' TipoComunicacion 0 connects by serial port with the clock number, port
                        ' and speed. TipoComunicacion 1 connects by TCP/IP with the trimmed IP,
                        ' rel.TCP as port and rel.Clave as password.
                        bControlOK = frmPrincipal.regSBXPC.ConnectSerial(iNumReg, iPuerto, iVelocidad)
                    ElseIf rel.TipoComunicacion = 1 Then
                        bControlOK = frmPrincipal.regSBXPC.ConnectTcpip(iNumReg, Trim(rel.IP), iTCP, rel.Clave)
                    End If

                Catch ex As Exception

                    ' GetLastError fills iRegCod with the device's last error code, which
                    ' fDescripcionErrorCode turns into text for the log and the monitor.
                    frmPrincipal.regSBXPC.GetLastError(iRegCod)

                    oLogComunicacion.WriteLine(VB.Now & " >>> Error conectando con el registrador. ErrorCode: " & iRegCod & " - " & fDescripcionErrorCode(iRegCod) & ". Exception.message: " & ex.Message)
                    frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Error conectando: ", "Codigo error: " & iRegCod & " - " & fDescripcionErrorCode(iRegCod) & ". Mensaje excepcion: " & ex.Message, 1)
                    ' The output file is closed here because the normal close further down is
                    ' skipped by the jump.
                    oArchTransac.Close()
                    GoTo siguiente
                End Try

                If bControlOK = True Then

                    ' bUsuarioOK starts True for each connected clock and gates the clearing of
                    ' its memory. A save error, an empty device, a nonzero read error or a failed
                    ' FTP send sets it False.
                    bUsuarioOK = True

                    'Obtención cantidad de transacciones del panel la primera vez
                    frmPrincipal.regSBXPC.GetDeviceStatus(iNumReg, 6, iFichInic)  'Devuelve cantidad de registros en la memoria del panel

                    frmPrincipal.lblComEstado.Text = "Leyendo datos de: " & rel.Descripcion
                    frmPrincipal.lblComEstado.Refresh()

                    frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Conectando", "Conectado con exito", 0)
                    ' The count shown here is the value the later recount must match before any
                    ' clearing.
                    frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Inicialzando", "Cantidad de fichadas: " & iFichInic, 0)

                    iFichLeidas = 0
                    iFichGrabadas = 0

                    ' Readers (EsLector True) skip the download. Their initial count is treated as
                    ' read further down.
                    If Not rel.EsLector Then            'Si es un reloj hay que descargar las fichadas
                        ' ReadAllGLogData prepares the log on the device. GetAllGLogData then
                        ' fills the idw variables with one record per call and returns False when
                        ' none remain.
                        bControlOK = frmPrincipal.regSBXPC.ReadAllGLogData(iNumReg)

                        If bControlOK Then
                            oLogComunicacion.WriteLine(VB.Now & " >>> Descargando fichadas ...")
                            frmPrincipal.lblComEstado.Text = "Descargando de: " & rel.Descripcion
                            frmPrincipal.lblComEstado.Refresh()

                            iFichLeidas = 0
                            iFichGrabadas = 0
                            iFichDup = 0

                            Do While frmPrincipal.regSBXPC.GetAllGLogData(iNumReg, idwTMachineNumber, idwEnrollNumber, idwEMachineNumber, idwVerifyMode, idwYear, idwMonth, idwDay, idwHour, idwMinute, idwSecond)
                                My.Application.DoEvents()

                                iFichLeidas = iFichLeidas + 1

                                ' Fecha is year, month and day as eight digits, and FechaSTR is
                                ' dd/MM/yyyy. Hora is minutes since midnight: hour 8, minute 30
                                ' gives 8*60+30 = 510, and HoraSTR is "08:30". The seconds value
                                ' is read but not stored.
                                fic.Fecha = VB.Format(idwYear, "0000") & VB.Format(idwMonth, "00") & VB.Format(idwDay, "00")
                                fic.Hora = idwHour * 60 + idwMinute
                                fic.FechaSTR = VB.Format(idwDay, "00") & "/" & VB.Format(idwMonth, "00") & "/" & VB.Format(idwYear, "0000")
                                fic.HoraSTR = VB.Format(idwHour, "00") & ":" & VB.Format(idwMinute, "00")
                                fic.Numero = idwEnrollNumber
                                fic.Registrador = rel.Numero
                                fic.Evento = idwVerifyMode
                                fic.idReloj = rel.IDRegistrador
                                fic.CantidadFichadas = iFichLeidas

                                ' Every record is written to the output file before the duplicate
                                ' check, so the file also holds punches the database rejects as
                                ' duplicates.
                                oArchTransac.WriteLine(fFormatearFichadaSalida(fic, oComunicacionCFG.FormatoSalida))
                                oLogComunicacion.WriteLine(VB.Now & " >>> " & VB.Format(CInt(fic.Numero), "00000") & " " & fic.FechaSTR & " " & fHoraIntStr(fic.Hora) & " " & VB.Format(CInt(fic.Registrador), "00") & " " & fic.Evento)
                                frmPrincipal.lblComInfo.Text = fic.Numero & " " & fic.FechaSTR & " " & fHoraIntStr(fic.Hora) & " " & fic.Registrador & " 20"
                                frmPrincipal.lblComInfo.Refresh()
                                frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Descargando", "Reg: " & VB.Format(iFichLeidas, "000") & " - " & VB.Format(CInt(fic.Numero), "00000") & " " & fic.FechaSTR & " " & fHoraIntStr(fic.Hora) & " " & fic.Registrador & " " & fic.Evento, 0)

                                fic.id = 0

                                If fic.id < 0 Then
                                    iFichDescartadas = iFichDescartadas + 1
                                Else

                                    ' fBuscarID maps the enroll number to a person through
                                    ' per_numero. Its result goes into fichada_idpersona.
                                    lIDPersona = fBuscarID("select idpersona as id from personas where per_numero = " & fic.Numero, oCNX)

                                    Dim trnFichada As OleDbTransaction = Nothing
                                    Try

                                        ' The two inserts share one transaction. If the
                                        ' Transacciones insert fails, the fichadas row is rolled
                                        ' back but is already counted in iFichGrabadas. Any
                                        ' exception here sets bUsuarioOK to False, which blocks
                                        ' clearing the clock for this run.
                                        If Not fControlFichadaDuplicada(fic, oCNX) Then
                                            oCmd1.Connection = oCNX
                                            If oCNX.State = ConnectionState.Closed Then
                                                oCNX.Open()
                                            End If
                                            ' A transaction is started only for a non-duplicate
                                            ' record. oCmd1 is reused, and its Transaction is
                                            ' replaced for each record.
                                            trnFichada = oCNX.BeginTransaction()
                                            oCmd1.Transaction = trnFichada
                                            oCmd1.CommandText = "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, fichada_estado, fichada_idpersona, fichada_idreloj) values ('" & fic.Fecha & "'," & fic.Hora & ",'" & fic.Numero & "','" & fic.Registrador & "','" & fic.Evento & "','N'," & lIDPersona & "," & fic.idReloj & ")"
                                            oCmd1.ExecuteNonQuery()

                                            iFichGrabadas = iFichGrabadas + 1

                                            oCmd1.CommandText = "insert into Transacciones (fecha, hora, legajo, idreloj, idES) values ('" & fic.FechaSTR & "','" & fic.HoraSTR & "'," & fic.Numero & "," & fic.idReloj & "," & fic.Evento & ")"
                                            oCmd1.ExecuteNonQuery()
                                            trnFichada.Commit()
                                            ' Clearing trnFichada after the commit keeps the Catch
                                            ' from rolling back an already committed transaction
                                            ' if the later second-database write throws.
                                            trnFichada = Nothing

                                            'GRABA EN RALMEDEX
                                            If oSistemaCFG.serverCC.Length > 0 Then
                                                ' This write runs after the commit and outside the
                                                ' transaction. If it throws, the Catch sets
                                                ' bUsuarioOK False, but both main-database rows stay
                                                ' committed.
                                                fGrabar_Ralmedex(fic, oCnxC)
                                            End If


                                        Else
                                            oLogComunicacion.WriteLine(VB.Now & " >>>>> Duplicada" & fic.Fecha)
                                            ' Duplicates are not saved again, but iFichDup feeds
                                            ' the clearing test, so a run made up only of
                                            ' duplicates can still clear the device.
                                            iFichDup = iFichDup + 1

                                            frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Duplicada", "Reg: " & VB.Format(iFichLeidas, "000") & " - " & VB.Format(CInt(fic.Numero), "00000") & " " & fic.Fecha & " " & fHoraIntStr(fic.Hora) & "; NumReg: " & fic.Registrador & "; RegID: " & fic.idReloj & "; Evto: " & fic.Evento, 2)
                                        End If

                                    Catch ex As Exception
                                        oLogComunicacion.WriteLine(VB.Now & " >>> Error al grabar un registro. Error " & ex.Message)
                                        ' A rollback happens only while a transaction is still
                                        ' open, that is, after BeginTransaction and before Commit.
                                        If trnFichada IsNot Nothing Then trnFichada.Rollback()
                                        bUsuarioOK = False
                                    End Try

                                End If

                            Loop

                            oLogComunicacion.WriteLine(VB.Now & " >>> Total fichadas = Inicializadas: " & iFichInic & ". Leidas: " & iFichLeidas & ". Grabados: " & iFichGrabadas & ". Duplicadas: " & iFichDup & ".")
                            frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Fin", "Total fichadas = Inicializadas: " & iFichInic & ". Fichadas leidas: " & iFichLeidas & ". Grabadas: " & iFichGrabadas & ". Duplicadas: " & iFichDup & ".", 2)

                        ElseIf iFichInic = 0 Then
                            ' This branch is reached when ReadAllGLogData returned False on a
                            ' device reporting zero records. iFichLeidas stays 0, so clearing is
                            ' skipped in any case.
                            frmPrincipal.lblComInfo.Text = "Equipo " & rel.Descripcion & " sin registraciones"
                            frmPrincipal.lblComInfo.Refresh()
                            oLogComunicacion.WriteLine(VB.Now & " >>> Equipo sin registraciones")
                            frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Inicializando", "Equipo sin registraciones", 2)
                            bUsuarioOK = False
                        Else
                            ' ReadAllGLogData failed while records were reported. An error code of
                            ' 0 leaves bUsuarioOK True.
                            frmPrincipal.regSBXPC.GetLastError(iRegCod)
                            If iRegCod <> 0 Then

                                oLogComunicacion.WriteLine(VB.Now & " >>> Error leyendo registrador. Error: " & iRegCod & " " & fDescripcionErrorCode(iRegCod))
                                frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Inicializando", "Error: " & iRegCod & " " & fDescripcionErrorCode(iRegCod), 1)
                                bUsuarioOK = False

                            End If
                        End If
                    Else 'Si es un lector hay que determinar como se van a cargar las fichadas
                        If rel.EsLector Then 'Las contabiliza como leidas
                            ' For a reader, iFichLeidas takes the device count, so the clearing
                            ' test below sees everything as read.
                            iFichLeidas = iFichInic
                        End If
                    End If

                    ' The file is closed before the FTP send so all written lines are flushed to
                    ' disk.
                    oArchTransac.Close()


                    ' FTP runs only when EnvioFTP is "S" and at least one new row was saved, so a
                    ' file holding only duplicates is not sent. EnviarArchivoFTP returns "OK" on
                    ' success; any other text is logged as the error detail.
                    If oComunicacionCFG.EnvioFTP = "S" And iFichGrabadas > 0 Then

                        sResult = EnviarArchivoFTP(sNomArSalida, oComunicacionCFG)
                        If sResult = "OK" Then
                            oLogComunicacion.WriteLine(VB.Now & " >>> Envio del archivo " & sNomArSalida & " por FTP con exito")
                            frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Envio FTP", "Se envio el archivo " & sNomArSalida & " con exito", 0)
                        Else
                            ' A failed send also blocks clearing the device memory for this clock.
                            bUsuarioOK = False
                            oLogComunicacion.WriteLine(VB.Now & " >>> Error en el envio FTP. Detalle: " & sResult)
                            frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Envio FTP", "Error de envio, archivo: " & rel.Archivo & ". Error: " & sResult, 1)
                        End If

                    Else
                        frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Envio FTP", "No se envia " & sNomArSalida & ". Archivo vacio o solo con ficadas duplicadas", 0)
                        oLogComunicacion.WriteLine(VB.Now & " >>> Envio del archivo " & sNomArSalida & " por FTP. No se envia, el archivo vacio o todas las fichadas son duplicadas")
                    End If

                    ' The clock is cleared only when Borrar is on, in the settings and for the
                    ' clock, and at least one punch was counted. The record count is read again
                    ' first. If it differs from iFichInic, punches were added while reading and
                    ' memory is kept. For example, 120 at start, 120 read and 120 on recount
                    ' clears; a recount of 121 keeps everything.
                    If oComunicacionCFG.Borrar And rel.Borrar And iFichLeidas > 0 Then
                        'Borrar=Si
                        'Control de si se hicieron fichadas o no mientras se estaba descargando
                        'Volvemos a leer la cantidad de fichadas que hay en el reloj
                        frmPrincipal.regSBXPC.GetDeviceStatus(iNumReg, 6, iFichPreBD)    'Devuelve cantidad de registros en la memoria del panel

                        If iFichInic <> iFichPreBD Then
                            'Control de seguridad. Si el reloj se freno o detuvo porque se habilito la comunicacion o movieron desde el reloj
                            'El reloj se detuvo o freno y la descarga quedo incompleta. No lo borramos
                            oLogComunicacion.WriteLine(VB.Now & " >>> No se borran las registraciones.Se hicieron fichadas mientras se estaba leyendo.")
                            frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Borrando", "No se borran las registraciones. Se hicieron fichadas mientras se estaba leyendo.", 2)

                        ElseIf iFichInic = iFichLeidas Then
                            ' la cantidad de registros iniciales y la cantidad de registros leidos es la misma

                            If bUsuarioOK Then

                                ' This branch runs when the recount matches and every initial
                                ' record was read, for example 120 at start and 120 read. The
                                ' memory is cleared only if bUsuarioOK is still True.
                                frmPrincipal.lblComEstado.Text = "Borrando fichadas leidas ..."
                                frmPrincipal.lblComInfo.Text = "Reloj " & rel.Descripcion
                                frmPrincipal.lblComEstado.Refresh()
                                frmPrincipal.lblComInfo.Refresh()

                                'Fichadas iniciales = Fichadas descargadas. Borra Fichas
                                frmPrincipal.regSBXPC.EnableDevice(iNumReg, 0)
                                ' The device is disabled (0) before EmptyGeneralLogData and
                                ' enabled again (-1) afterwards, so it takes no input while its
                                ' log is being emptied.
                                frmPrincipal.regSBXPC.EmptyGeneralLogData(iNumReg)
                                frmPrincipal.regSBXPC.EnableDevice(iNumReg, -1)

                                ' iFichInic is reset after clearing and set again from the device
                                ' for the next clock.
                                iFichInic = 0

                                oLogComunicacion.WriteLine(VB.Now & " >>> Borrado de registraciones OK")
                                frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Borrando", "Registraciones borradas con exito", 0)

                            Else
                                oLogComunicacion.WriteLine(VB.Now & " >>> No se borran las registraciones porque hubieron errores en la descarga.")
                                frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Borrando", "No se borran las registraciones porque hubieron errores en la descarga.", 2)
                            End If

                        ElseIf iFichInic = iFichGrabadas And iFichGrabadas > 0 Or iFichLeidas = iFichDup Then
                            'Se graba la fichada o esta duplicada

                            If bUsuarioOK Then
                                ' This branch is reached when the recount matched but the read
                                ' count differed from the initial count. And binds tighter than
                                ' Or, so the test is (iFichInic = iFichGrabadas And iFichGrabadas
                                ' > 0) Or iFichLeidas = iFichDup. Example: 50 initial, 49 read and
                                ' 49 duplicates clears through the second part. With 50 initial,
                                ' 49 read, 10 saved and 39 duplicates, neither part holds and
                                ' memory is kept.
                                frmPrincipal.lblComEstado.Text = "Borrando fichadas leidas ..."
                                frmPrincipal.lblComInfo.Text = "Reloj " & rel.Descripcion
                                frmPrincipal.lblComEstado.Refresh()
                                frmPrincipal.lblComInfo.Refresh()

                                frmPrincipal.regSBXPC.EnableDevice(iNumReg, 0)
                                frmPrincipal.regSBXPC.EmptyGeneralLogData(iNumReg)
                                frmPrincipal.regSBXPC.EnableDevice(iNumReg, -1)

                                iFichInic = 0

                                oLogComunicacion.WriteLine(VB.Now & " >>> Borrado de registraciones OK")
                                frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Borrando", "Registraciones borradas con exito", 0)
                            Else
                                oLogComunicacion.WriteLine(VB.Now & " >>> No se borran las registraciones porque hubieron errores en la descarga.")
                                frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Borrando", "No se borran las registraciones porque hubieron errores en la descarga.", 2)
                            End If

                        Else
                            ' Neither test held, so the counts are logged and the device memory is
                            ' left untouched.
                            oLogComunicacion.WriteLine(VB.Now & " >>> No se borran las registraciones. Inicializadas: " & iFichInic & ". Leidas: " & iFichLeidas & ". Grabados: " & iFichGrabadas & ".")
                            frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Borrando", "No se borran las registraciones. Fichadas inicializadas: " & iFichInic & ". Fichadas leidas: " & iFichLeidas & ".", 2)
                        End If

                        'Fin control
                    Else
                        ' With clearing disabled, a message is written only when something was
                        ' actually read.
                        If iFichLeidas > 0 Then
                            oLogComunicacion.WriteLine(VB.Now & " >>> No se borran los registros, no esta activada esta funcion.")
                            frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Borrando", "No se borran las registraciones. No esta activa la funcion.", 2)
                        End If
                    End If

                    If oComunicacionCFG.ActualizarFechaHora Then
                        ' SetDeviceTime is called for every connected clock when
                        ' ActualizarFechaHora is on, whatever the outcome of the read or the
                        ' clearing.
                        frmPrincipal.regSBXPC.SetDeviceTime(iNumReg)
                        oLogComunicacion.WriteLine(VB.Now & " >>> Se actualizo la fecha y hora del registrador.")
                        frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Actualizando fecha/hora", "Se actualiza la fecha y hora del registrador por parametros de comunicacion.", 0)
                    End If

                Else
                    ' The connect call returned False. The output file had already been opened, so
                    ' it may now exist and be empty.
                    oArchTransac.Close()

                    frmPrincipal.regSBXPC.GetLastError(iRegCod)
                    frmPrincipal.pAgregarItmMonitoreo(VB.Now, rel.Descripcion, "Conectando", "Error en la conexion. Error: " & iRegCod & " " & fDescripcionErrorCode(iRegCod), 1)
                    oLogComunicacion.WriteLine(VB.Now & " >>> Error en la conexion. Error: " & iRegCod & " " & fDescripcionErrorCode(iRegCod))

                    frmPrincipal.lblComEstado.Text = ""
                    frmPrincipal.lblComInfo.Text = "Reloj " & rel.Descripcion & " error en la lectura"
                    frmPrincipal.lblComEstado.Refresh()
                    frmPrincipal.lblComInfo.Refresh()

                End If

                'FIN CONEXION ESTILO SBXPC REGISTRADOR

                frmPrincipal.regSBXPC.Disconnect()

' Both jump paths and the normal path meet here and continue with the next clock row.
siguiente:
            Loop

            ' Only the reader is closed; oCNX stays open after the run.
            rsRelojes.Close()

        Catch ex As Exception
            ' Any exception not handled per record ends the run for all remaining clocks. The
            ' writer and the reader are closed if they are still open.
            If oArchTransac IsNot Nothing Then
                oArchTransac.Close()
            End If
            If rsRelojes IsNot Nothing AndAlso Not rsRelojes.IsClosed Then
                rsRelojes.Close()
            End If
            ' Both command texts are logged to show the last SQL sent on each command object.
            oLogComunicacion.WriteLine(VB.Now & " ** Error en rutina pLeerReloj. Error: " & ex.Message & " . CMD: " & oCmd.CommandText & " . CMD 1: " & oCmd1.CommandText)
            frmPrincipal.pAgregarItmMonitoreo(VB.Now, oRegistrador.Descripcion, "error", ex.Message, 1)
            ' The run flag is cleared here as well as at the end of the sub, which sets it False
            ' again.
            oComunicacionCFG.ComunicacionEnEjecucion = False
            frmPrincipal.lblComEstado.Text = ""
            frmPrincipal.lblComInfo.Text = "Error en la lectura. Fin"
            frmPrincipal.lblComEstado.Refresh()
            frmPrincipal.lblComInfo.Refresh()

        End Try

        ' The second connection is closed only when serverCC was set and the connection actually
        ' opened.
        If oSistemaCFG.serverCC.Length > 0 Then
            If oCnxC.State = ConnectionState.Open Then
                oCnxC.Close()
            End If
        End If

        ' The log is closed last, so messages from the whole run, including the error path, reach
        ' the file.
        oLogComunicacion.Close()
        oComunicacionCFG.ComunicacionEnEjecucion = False
    End Sub

End Module
