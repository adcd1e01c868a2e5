' Connects to a time clock over a serial port or TCP, queries its state, downloads its stored
' punch records and saves them to a text file and to a database. Conectar opens the link chosen by
' RelAct.TipoCom. The Inicializar methods and Sincronizar send commands through Enviar and parse
' its reply, which arrives in Respuesta as hex byte pairs separated by one character. InicializarB
' is the method here that sets CantRegs. LeerFichadas uses CantRegs to fill the shared Fichadas
' table and the CantErr and CantDup counters, and GrabarArchivo and GrabarBD then read that table
' row by row.
Imports System.Data.OleDb
Imports DevComponents.DotNetBar
Imports System.Math
Imports System.IO
Imports System.Net.Sockets
Imports System.IO.Ports
Partial Public Class fr_Principal
    Inherits System.Windows.Forms.Form

    Public Function Conectar() As Boolean
        ' Any TipoCom other than 0 or 1 matches no case, so the function ends without a Return and
        ' yields the Boolean default, False.
        Select Case RelAct.TipoCom

            Case 0 ' Puerto Serie
                LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Abriendo Puerto", "...", 0)
                With SerialPort1
                    ' Properties for the SerialPort component.
                    .PortName = RelAct.PuertoCom
                    .BaudRate = RelAct.Velocidad
                    ' SysTimeOut is in seconds and ReadTimeout takes milliseconds, so a value of 5
                    ' gives 5000.
                    .ReadTimeout = (SysTimeOut * 1000)
                End With
                LogArc(" ========== " & Now() & " abriendo puerto serie")
                Try
                    SerialPort1.Open()
                    EdtMon("OK", ErrCod.Normal)
                    LogArc("Abriendo Puerto " & RelAct.PuertoCom & " [" & RelAct.Velocidad & "]: OK")
                    LogDebug("Se abrió el puerto: " & RelAct.PuertoCom & ":" & RelAct.Velocidad)
                    Return True
                Catch except As Exception
                    EdtMon("Error al abrir el puerto: " & except.Message, ErrCod.Alerta)
                    LogArc("Abriendo Puerto " & RelAct.PuertoCom & " [" & RelAct.Velocidad & "]: Error - " & except.Message)
                    LogDebug("Error al abrir el puerto: " & RelAct.PuertoCom & ":" & RelAct.Velocidad & " - Error: " & except.Message)
                    Return False
                End Try

            Case 1 ' Puerto TCP
                LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Conectando", "...", 0)
                ' The wait below ends when sckTCP.Connected turns true or when v_TimeOut is no
                ' longer positive; enabling tmr_TimeOut here lets timer ticks run during the wait.
                v_TimeOut = SysTimeOut
                tmr_TimeOut.Enabled = True
                LogArc(" ========== " & Now() & " abriendo socket")
                sckTCP = New TcpClient()
                Try
                    ' BeginConnect returns at once and its result is never collected; success is
                    ' judged only by polling Connected.
                    sckTCP.BeginConnect(RelAct.Ip, RelAct.PuertoTCP, Nothing, Nothing)
                    Do While Not sckTCP.Connected And v_TimeOut > 0
                        ' DoEvents keeps the form processing messages, including tmr_TimeOut
                        ' ticks, while this loop spins; without it the window would freeze for the
                        ' whole wait.
                        Application.DoEvents()
                    Loop
                Catch excepc As Exception
                    EdtMon("Error: " & excepc.Message, ErrCod.Alerta)
                    LogArc("Conectando a " & RelAct.Ip & ":" & RelAct.PuertoTCP & ": Error - " & excepc.Message)
                    LogDebug("Error conectando a " & RelAct.Ip & ":" & RelAct.PuertoTCP & " - Error: " & excepc.Message)
                    ' The client is closed on every failure path so that no half-open socket is
                    ' left in sckTCP.
                    sckTCP.Close()
                    Return False
                End Try
                If sckTCP.Connected Then
                    EdtMon("OK", ErrCod.Normal)
                    LogArc("Conectando a " & RelAct.Ip & ":" & RelAct.PuertoTCP & ": OK")
                    LogDebug("Conectado a " & sckTCP.Client.RemoteEndPoint.ToString() & " - Desde: " & sckTCP.Client.LocalEndPoint.ToString() & "")
                    Return True
                Else
                    EdtMon("TimeOut!", ErrCod.Alerta)
                    LogArc("Conectando a " & RelAct.Ip & ":" & RelAct.PuertoTCP & ": TimeOut")
                    LogDebug("No se pudo conectar a " & RelAct.Ip & ":" & RelAct.PuertoTCP)
                    sckTCP.Close()
                    Return False
                End If

        End Select
    End Function

    ''' <summary>
    ''' DifFecHor is an output: the absolute difference in minutes between the clock's time and the
    ''' PC's time, or -1 when the clock's date or time cannot be parsed.
    ''' </summary>
    Public Function InicializarA(ByRef DifFecHor As Integer) As Boolean
        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Inicializando (A)", "...", 0)
        Respuesta = ""
        If Enviar("INIA", 19, Respuesta) Then
            ' Each byte takes three characters (two hex digits and a separator), so this drops
            ' leading "06" pairs one byte at a time; for example "06 02 41 ..." becomes "02 41
            ' ...".
            Do While Mid(Respuesta, 1, 2) = "06"
                Respuesta = Mid(Respuesta, 4, Len(Respuesta))
            Loop
            ' 54 characters is 18 bytes at three characters each, enough to reach index 31, the
            ' last one read below.
            If Respuesta.Length < 54 Then
                EdtMon("¿?", ErrCod.Normal)
                LogArc("Inicializando (A): " & Respuesta)
                Return False
            End If
            Dim fecha As String
            Dim hora As String
            ' Characters 3 and 4 are the hex pair of the second byte; "41" gives Chr(&H41) = "A",
            ' which confirms the reply belongs to the INIA command.
            If Chr(Val(("&H" + CStr(Respuesta(3)) + CStr(Respuesta(4))))) <> "A" Then
                EdtMon("¿?", ErrCod.Normal)
                LogArc("Inicializando (A): " & Respuesta)
                Return False
            End If

            ' Index 3k+1 is the second hex digit of byte k, which for an ASCII digit (0x30 to
            ' 0x39) is the digit itself, so this joins the digits of bytes 5 and 6, then bytes 3
            ' and 4, and the current year, since the reply carries no year; IsDate below judges
            ' the string under the current culture.
            fecha = Respuesta(16) & Respuesta(19) & "/" & Respuesta(10) & Respuesta(13) & "/" & Now.Year
            ' Hours come from bytes 7 and 8 and minutes from bytes 9 and 10, read the same way.
            hora = Respuesta(22) & Respuesta(25) & ":" & Respuesta(28) & Respuesta(31)

            If IsDate(fecha) And IsDate(hora) Then
                EdtMon("Fecha y Hora: " & fecha & " " & hora, ErrCod.Normal)
                LogArc("Inicializando (A): OK - Fecha y Hora Actual: " & fecha & " " & hora)
                ' For example, a clock at 10:00 and a PC at 10:07 give 7, and the reverse also
                ' gives 7 because of Abs.
                DifFecHor = Math.Abs(DateDiff(DateInterval.Minute, CDate(fecha & " " & hora), Now))
                Return True
            Else
                EdtMon("Fecha y Hora ERROR!: " & fecha & " " & hora, ErrCod.Alerta)
                LogArc("Inicializando (A): OK - Fecha y Hora ERROR!")
                DifFecHor = -1
                ' A bad date still returns True: the link worked, and the caller sees the problem
                ' through DifFecHor = -1.
                Return True
            End If

        Else
            EdtMon(Respuesta, ErrCod.Alerta)
            LogArc("Inicializando (A): " & Respuesta)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Success requires the trimmed reply to be exactly "06"; any other reply, even if Enviar
    ''' succeeds, counts as an error.
    ''' </summary>
    Public Function Sincronizar() As Boolean
        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Sincro [" & Format(Now, "ddd dd/MM/yyyy HH:mm") & "]", "...", 0)
        Respuesta = ""
        If Enviar("SINCRO", 1, Respuesta) Then
            If Trim(Respuesta) = "06" Then
                EdtMon("OK", ErrCod.Normal)
                LogArc("Sincronizando: OK [" & Format(Now, "ddd dd/MM/yyyy HH:mm") & "]")
                Return True
            Else
                EdtMon("Error: " & Respuesta, ErrCod.Alerta)
                LogArc("Sincronizando: Error [" & Format(Now, "ddd dd/MM/yyyy HH:mm") & "] - " & Respuesta)
                Return False
            End If
        Else
            EdtMon(Respuesta, ErrCod.Alerta)
            LogArc("Sincronizando: Error [" & Format(Now, "ddd dd/MM/yyyy HH:mm") & "] - " & Respuesta)
            Return False
        End If

    End Function

    Public Function InicializarB() As Boolean
        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Inicializando (B)", "...", 0)
        Respuesta = ""
        If Enviar("INIB", 19, Respuesta) Then
            Do While Mid(Respuesta, 1, 2) = "06"
                Respuesta = Mid(Respuesta, 4, Len(Respuesta))
            Loop
            If Respuesta.Length < 54 Then
                EdtMon("¿?", ErrCod.Normal)
                LogArc("Inicializando (B): " & Respuesta)
                Return False
            End If
            Dim fecha As String
            Dim hora As String
            ' Checked the same way as in InicializarA, but the expected letter is "B" (hex pair
            ' "42").
            If Chr(Val(("&H" + CStr(Respuesta(3)) + CStr(Respuesta(4))))) <> "B" Then
                EdtMon(Respuesta, ErrCod.Alerta)
                LogArc("Inicializando (B): " & Respuesta)
                Return False
            End If

            fecha = Respuesta(16) & Respuesta(19) & "/" & Respuesta(10) & Respuesta(13) & "/" & Now.Year
            hora = Respuesta(22) & Respuesta(25) & ":" & Respuesta(28) & Respuesta(31)

            ' Unlike InicializarA, an unparsable date or time does not fail the call; it is only
            ' tagged with "Error!" in the message.
            If Not IsDate(fecha) Then
                fecha = "Error! " & fecha
            End If

            If Not IsDate(hora) Then
                hora = "Error! " & hora
            End If

            ' The record count is five digits taken from bytes 11 to 15; a byte outside 0x30 to
            ' 0x39 can put a letter among them, IsNumeric then fails and the count becomes 0, so
            ' LeerFichadas downloads nothing.
            If IsNumeric(Respuesta(34) & Respuesta(37) & Respuesta(40) & Respuesta(43) & Respuesta(46)) Then
                CantRegs = Respuesta(34) & Respuesta(37) & Respuesta(40) & Respuesta(43) & Respuesta(46)
            Else
                CantRegs = 0
            End If

            EdtMon("Ultimo Borrado: " & fecha & " " & hora & " - Registros: " & CantRegs, ErrCod.Normal)
            LogArc("Inicializando (B): OK - Ultimo borrado: " & fecha & " " & hora & " | Registros: " & CantRegs)
            Return True
        Else
            ' CantRegs is reset on failure so that a later LeerFichadas does not use a stale
            ' count.
            CantRegs = 0
            EdtMon(Respuesta, ErrCod.Alerta)
            LogArc("Inicializando (A): Error - " & Respuesta)
            Return False
        End If

    End Function

    Public Function InicializarD() As Boolean
        Dim estado As String = ""
        Dim Tipotarjeta As String = ""

        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Inicializando (D)", "...", 0)
        Respuesta = ""

        ' The reply needs only 18 characters (six bytes), and its letter byte must be "D".
        If Enviar("INID", 7, Respuesta) Then
            Do While Mid(Respuesta, 1, 2) = "06"
                Respuesta = Mid(Respuesta, 4, Len(Respuesta))
            Loop
            If Respuesta.Length < 18 Then
                EdtMon("¿?", ErrCod.Normal)
                LogArc("Inicializando (D): " & Respuesta)
                Return False
            End If
            If Chr(Val(("&H" + CStr(Respuesta(3)) + CStr(Respuesta(4))))) <> "D" Then
                EdtMon(Respuesta, ErrCod.Alerta)
                LogArc("Inicializando (D): " & Respuesta)
                Return False
            End If

            ' Index 7 is the digit of byte 2; values other than 0, 1 or 2 are shown as the raw
            ' digit.
            estado = Respuesta(7)
            If estado = "0" Then
                estado = "Habilitado"
            End If
            If estado = "1" Then
                estado = "Inhabilitado"
            End If
            If estado = "2" Then
                estado = "Por accesos"
            End If

            ' Index 10 is the digit of byte 3 and selects the card format; values other than 0 or
            ' 1 are shown raw.
            Tipotarjeta = Respuesta(10)
            If Tipotarjeta = "0" Then
                Tipotarjeta = "Chekin 34 (10 digitos)"
            End If
            If Tipotarjeta = "1" Then
                Tipotarjeta = "Chekin XXI y II (5 digitos)"
            End If

            EdtMon("Estado: " & estado & " | Tipo Tarjeta: " & Tipotarjeta, ErrCod.Normal)
            LogArc("Inicializando (D): OK - Estado: " & estado & " | Tipo Tarjeta: " & Tipotarjeta)
            Return True
        Else
            EdtMon(Respuesta, ErrCod.Alerta)
            LogArc("Inicializando (D): Error - " & Respuesta)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Downloads CantRegs records into Fichadas(1 To CantRegs): column 0 the record, 1 its status
    ''' (0 valid, 1 duplicate, 2 faulty), 2 the idPersona of the card (-1 when none), 3 the person
    ''' visited and 4 the person type (2 is a visit). LEER asks for the first record and each ACK
    ''' for the next one.
    ''' </summary>
    Public Function LeerFichadas() As Boolean
        Dim LongTar As Byte
        Dim LongFic As Int16

        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Leyendo Fichadas", "...", 0)
        If RelAct.Modelo = "6" Then
            ' Model "6" clocks use 10-character card numbers and all others use 5; this width also
            ' sets where the card is read from each record below.
            LongTar = 10
        Else
            LongTar = 5
        End If
        ' ACK, STX, "0", the record (card plus 23 characters), ETX and XOR.
        LongFic = LongTar + 28

        ' ReDim gives rows 0 to CantRegs, and row 0 is never used; when CantRegs is 0 the loop is
        ' skipped and the method returns True with an empty table.
        ReDim Fichadas(CantRegs, 4)
        CantErr = 0
        CantDup = 0
        For i As Short = 1 To CantRegs
            Respuesta = ""
            ' The first request is "LEER" and every later one is "ACK"; with LongTar 5 the length
            ' passed is 33.
            If Not Enviar(IIf(i = 1, "LEER", "ACK"), LongFic, Respuesta) Then
                EdtMon(Respuesta, ErrCod.Alerta)
                LogArc("Leyendo Fichadas: Error - " & Respuesta)
                Return False
            End If
            FicAct = BuscarEtxStx(Rsp_ASCII)
            ' This drops the first two and last two characters of the frame returned by
            ' BuscarEtxStx, keeping only the record.
            Fichadas(i, 0) = Mid(FicAct, 3, Len(FicAct) - 4)
            ' Defaults mean no person found: idPersona -1, visited 0 and an empty type; GrabarBD
            ' writes these values as they are.
            Fichadas(i, 2) = -1
            Fichadas(i, 3) = 0
            Fichadas(i, 4) = ""

            ' Faulty records are never checked for duplicates; ValidarDuplicada receives the row
            ' index and returns the status (0 or 1) stored in column 1.
            If Not ValidarFichada(Fichadas(i, 0)) Then
                Fichadas(i, 1) = 2
            ElseIf ControlaDuplicadas Then
                Fichadas(i, 1) = ValidarDuplicada(Fichadas(i, 0), i)
            Else
                Fichadas(i, 1) = 0
            End If

            ' Faulty records skip the person lookup, so their idPersona stays -1.
            If Fichadas(i, 1) = 2 Then
                CantErr += 1
            Else
                If Fichadas(i, 1) = 1 Then CantDup += 1
                Try
                    datPer = New OleDb.OleDbDataAdapter("SELECT idPersona, per_destino, per_tipo_persona FROM Personas WHERE per_numero = ?", cnnGral)
                    ' CDbl of the card digits sits inside the Try, so a non-numeric card, like a
                    ' database error, aborts the whole download with False.
                    datPer.SelectCommand.Parameters.AddWithValue("@per_numero", CDbl(Mid(Fichadas(i, 0), 1, LongTar)))
                    dstPer = New DataTable
                    datPer.Fill(dstPer)
                Catch ex As Exception
                    EdtMon("Error al buscar la tarjeta " & Mid(Fichadas(i, 0), 1, LongTar) & ": " & ex.Message, ErrCod.Alerta)
                    LogArc("Leyendo Fichadas: Error al buscar la tarjeta " & Mid(Fichadas(i, 0), 1, LongTar) & " - Error: " & ex.Message)
                    Return False
                End Try
                ' Only the first matching row is used; a NULL per_destino keeps the default 0.
                If dstPer.Rows.Count > 0 Then
                    Fichadas(i, 2) = dstPer.Rows(0).Item("idPersona")
                    If Not IsDBNull(dstPer.Rows(0).Item("per_destino")) Then Fichadas(i, 3) = dstPer.Rows(0).Item("per_destino")
                    Fichadas(i, 4) = dstPer.Rows(0).Item("per_tipo_persona").ToString
                End If
            End If

            ProgresoLectura = "Total: " & Format(CantRegs, "00000") & " | Leídas: " & Format(i, "00000") & " | Erróneas: " & Format(CantErr, "00000") & " | Duplicadas: " & Format(CantDup, "00000")
            EdtMon(ProgresoLectura, ErrCod.Normal)
        Next
        Return True
    End Function

    Public Function GrabarArchivo()
        Dim strmWriter As StreamWriter = Nothing
        Dim strmWriterErrores As StreamWriter = Nothing
        Dim TotFic As Integer = 0
        Dim TotErr As Integer = 0

        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Grabación", "...", 0)

        Try
            ' Format "3" writes to a new file named RELOJ_ plus the current yyyyMMddHHmm, in the
            ' folder of RelAct.Archivo; otherwise records are appended to RelAct.Archivo itself.
            If sysFormatoFicchada = "3" Then
                strmWriter = New StreamWriter(Path.GetDirectoryName(RelAct.Archivo) & "\RELOJ_" & Format(Now, "yyyyMMddHHmm") & ".txt", True)
            Else
                strmWriter = New StreamWriter(RelAct.Archivo, True)
            End If


        Catch ex As Exception
            EdtMon("Error abriendo archivo: " & ex.Message, ErrCod.Alerta)
            LogArc("Grabando en archivo " & RelAct.Archivo & ": Error - " & ex.Message)
            Return False
        End Try

        ' The ".err" file is opened only when LeerFichadas counted faulty records, which is why
        ' every write to it below is guarded by the same CantErr test.
        If CantErr > 0 Then
            Try
                strmWriterErrores = New StreamWriter(RelAct.Archivo & ".err", True)
            Catch ex As Exception
                EdtMon("Error abriendo archivo: " & ex.Message, ErrCod.Alerta)
                LogArc("Grabando en archivo " & RelAct.Archivo & ".err: Error - " & ex.Message)
                CerrarArchivos(strmWriter, strmWriterErrores)
                Return False
            End Try
        End If

        For i As Short = 1 To CantRegs
            ' Only status 2 counts as faulty; duplicates (status 1) go to the main file together
            ' with valid records.
            If CDbl(Fichadas(i, 1)) = 2 Then
                Try
                    ' Grabo las Erroneas
                    strmWriterErrores.WriteLine(Fichadas(i, 0))
                    TotErr += 1
                    EdtMon("Total: " & Format(CantRegs, "00000") & " | OK: " & Format(TotFic, "00000") & " | Erróneas: " & Format(TotErr, "00000"), 1)
                Catch ex As Exception
                    EdtMon("Error grabando fichada: " & i & ": " & ex.Message, ErrCod.Alerta)
                    LogArc("Grabando en archivo (Fichadas OK): Error grabando fichada: " & i & "Error - " & ex.Message)
                    CerrarArchivos(strmWriter, strmWriterErrores)
                    Return False
                End Try
            Else
                ' Es Normal
                Try
                    'grabo el registro en el archivo
                    strmWriter.WriteLine(FormatearFichada(Fichadas(i, 0)))
                    TotFic += 1
                    EdtMon("Total: " & Format(CantRegs, "00000") & " | OK: " & Format(TotFic, "00000") & " | Erróneas: " & Format(TotErr, "00000"), ErrCod.Normal)
                Catch ex As Exception
                    EdtMon("Error grabando fichada: " & i & ": " & ex.Message, ErrCod.Alerta)
                    LogArc("Grabando en archivo (Fichadas ERRONEAS): Error grabando fichada: " & i & "Error - " & ex.Message)
                    CerrarArchivos(strmWriter, strmWriterErrores)
                    Return False
                End Try
                ' When any record was faulty, valid records are also copied raw into the ".err"
                ' file, so that file then holds the whole download in order, not just the faulty
                ' lines.
                If CantErr > 0 Then
                    Try
                        ' Grabo en el archivo de eronea, la nor
                        strmWriterErrores.WriteLine(Fichadas(i, 0))
                    Catch ex As Exception
                        EdtMon("Error grabando fichada: " & i & ": " & ex.Message, ErrCod.Alerta)
                        LogArc("Grabando en archivo (Fichadas ERRONEAS): Error grabando fichada: " & i & "Error - " & ex.Message)
                        CerrarArchivos(strmWriter, strmWriterErrores)
                        Return False
                    End Try
                End If
            End If
        Next
        ' The writers are closed only on success; each failure path above closes them through
        ' CerrarArchivos before returning.
        strmWriter.Close()
        If CantErr > 0 Then
            strmWriterErrores.Close()
        End If
        LogArc("Grabación:  Total: " & Format(CantRegs, "00000") & " | OK: " & Format(TotFic, "00000") & " | Erróneas: " & Format(TotErr, "00000"))
        Return True
    End Function

    ''' <summary>
    ''' Either writer may be Nothing, and a failing Close is ignored, so an error path can call this
    ''' without raising a second exception.
    ''' </summary>
    Private Sub CerrarArchivos(ByVal w1 As StreamWriter, ByVal w2 As StreamWriter)
        For Each w As StreamWriter In New StreamWriter() {w1, w2}
            If w IsNot Nothing Then
                Try
                    w.Close()
                Catch
                End Try
            End If
        Next
    End Sub

    Public Function GrabarBD() As Boolean
        Dim sFec, sHor, sNro, sReg, sEvt As String
        Dim TotFic As Short = 0
        Dim TotErr As Short = 0
        Dim TotDup As Short = 0
        Dim FilCol As Byte = 0
        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Insertando en BD", "...", 0)
        cmdGral = New OleDbCommand()
        cmdGral.Connection = cnnGral
        ' Outside the "postreSQL" setting all inserts share txnGral; this method neither commits
        ' nor rolls it back, on success or on failure.
        If AgEstacion.tipoBD <> "postreSQL" Then
            'Inicio de la Transacci¢n
            txnGral = cnnGral.BeginTransaction
            cmdGral.Transaction = txnGral
        End If

        For i As Short = 1 To CantRegs
            ' Status 0 is inserted, status 1 is only counted as a duplicate and status 2 as
            ' faulty; FilCol carries the row's message level to EdtMon.
            Select Case Fichadas(i, 1)
                Case 0
                    ' OK! La Inserto

                    ' Formateo de la Fichada
                    If RelAct.Modelo = "6" Then
                        ' The date is rebuilt by taking the four-character field at offset 17,
                        ' then the two-character fields at 14 and 11, reversing their order in the
                        ' record.
                        sFec = Fichadas(i, 0).Substring(17, 4) & Fichadas(i, 0).Substring(14, 2) & Fichadas(i, 0).Substring(11, 2)
                        ' The time is stored as minutes after midnight: hour "08" and minute "30"
                        ' give 8 * 60 + 30 = 510.
                        sHor = CInt(Fichadas(i, 0).Substring(22, 2)) * 60 + CInt(Fichadas(i, 0).Substring(25, 2))
                        sNro = Fichadas(i, 0).Substring(0, 10)
                        sReg = Fichadas(i, 0).Substring(29, 1)
                        sEvt = Eventos(CInt(Fichadas(i, 0).Substring(31, 2)))
                    Else
                        ' The 5-character card layout is the same record with every offset 5 lower
                        ' (17 becomes 12, 22 becomes 17, 31 becomes 26).
                        sFec = Fichadas(i, 0).Substring(12, 4) & Fichadas(i, 0).Substring(9, 2) & Fichadas(i, 0).Substring(6, 2)
                        sHor = CInt(Fichadas(i, 0).Substring(17, 2)) * 60 + CInt(Fichadas(i, 0).Substring(20, 2))
                        sNro = Fichadas(i, 0).Substring(0, 5)
                        sReg = Fichadas(i, 0).Substring(24, 1)
                        ' The two-digit event code is used as an index into Eventos, so a code
                        ' outside its bounds throws here.
                        sEvt = Eventos(CInt(Fichadas(i, 0).Substring(26, 2)))
                    End If
                    ' Time, idPersona, visited and clock id are joined into the SQL text, while
                    ' date, card, registrar and event use positional "?" markers.
                    SQLQuery = "INSERT INTO Fichadas " & _
                        "(fichada_fecha, fichada_hora, fichada_numero, " & _
                        "fichada_registrador, fichada_evento, fichada_estado, " & _
                        "fichada_idPersona, fichada_idResultado, " & _
                        "fichada_visitado, fichada_idReloj) " & _
                        "VALUES (?, " & sHor & ", ?, ?" & _
                        " , ? ,'N', " & Fichadas(i, 2) & ",-1, " & Fichadas(i, 3) & "," & RelAct.Id & "" & _
                        ")"
                    cmdGral.CommandText = SQLQuery
                    ' OleDb matches parameters by position, not name, so they must be added in the
                    ' same order as the "?" markers in SQLQuery.
                    cmdGral.Parameters.Clear()
                    cmdGral.Parameters.AddWithValue("@fichada_fecha", sFec)
                    cmdGral.Parameters.AddWithValue("@fichada_numero", sNro)
                    cmdGral.Parameters.AddWithValue("@fichada_registrador", sReg)
                    cmdGral.Parameters.AddWithValue("@fichada_evento", sEvt)
                    Try
                        cmdGral.ExecuteNonQuery()
                        TotFic += 1
                        FilCol = 0
                    Catch ex As Exception
                        EdtMon("Error insertando fichada " & i & ": " & ex.Message, ErrCod.Alerta)
                        LogArc("Insertando en Base de Datos: Error insertando fichada: " & i & " - Error: " & ex.Message)
                        LogArc("Insertando en Base de Datos: Información Adicional: ErrFic = " & Fichadas(i, 0) & " | UltFic = " & Fichadas(CantRegs, 0))
                        AlertaTecnica("Reloj :" & RelAct.Nro & " | ErrFic: " & Fichadas(i, 0) & " | UltFic: " & Fichadas(CantRegs, 0), 3)
                        ' The first failed insert stops the loop and returns False; inserts
                        ' already run are not undone here, and an alert with the faulty and last
                        ' records is raised.
                        Return False
                    End Try

                Case 1
                    ' Duplicada
                    TotDup += 1
                    FilCol = 0
                Case 2
                    ' Erroneas
                    TotErr += 1
                    FilCol = 1
            End Select
            ' The progress text is rebuilt on every row, and its final value is what gets logged
            ' after the loop.
            ProgresoIns = "Total: " & Format(CantRegs, "00000") & " | OK: " & Format(TotFic, "00000") & " | Erróneas: " & Format(TotErr, "00000")

            If ControlaDuplicadas Then
                ProgresoIns += " | Duplicadas: " & Format(TotDup, "00000")
            End If
            EdtMon(ProgresoIns, FilCol)

        Next
        LogArc("Insertando en BD: " & ProgresoIns)
        Return True
    End Function
End Class
