' Sends commands to the currently selected clock (RelAct) over a serial port or a TCP socket,
' waits for a reply of a given length and returns it as hex text. Serial replies arrive through
' SerialPort1_DataReceived into the shared Rsp_ASCII buffer, guarded by lockRsp, while tmr_TimeOut
' counts v_TimeOut down to end the wait. Code page 850 is used everywhere a character becomes a
' byte, so the XOR checksum, hex dumps and socket bytes agree. Downloaded punch records are
' checked for format and for duplicates against the Fichadas table and the current batch. Problems
' go to the log files, the on-screen Consola grid and the AlertasTecnicos table, with optional
' mail.
Imports System.IO
Imports System.Data.OleDb
Imports System.Net.Sockets


Partial Public Class fr_Principal
    Inherits System.Windows.Forms.Form

    '   DECLARACIONES
    '   Vaiables Generales -----------------------------------------------------------------------------

    '   Variables Técnicas auxiliares

    '   Variables de fichadas a manejar

    Private ReadOnly lockRsp As New Object

    ''' <summary>
    ''' Returns True with the reply as hex in Rsp_Hex once at least LongRsp characters have arrived,
    ''' or False with a Spanish error text in Rsp_Hex. Known names become framed packets; any other
    ''' string is sent exactly as given.
    ''' </summary>
    Public Function Enviar(ByVal Cmd_Str As String, ByRef LongRsp As Int16, ByRef Rsp_Hex As String) As Boolean
        Dim cmd As String
        Select Case Cmd_Str
            Case "ACK"
                cmd = Chr(&H6)
            Case "INIA"
                ' Each framed command is STX, "R", the clock number, a one-character code and ETX,
                ' followed by a one-character XOR of all of those characters.
                cmd = STX & "R" & RelAct.Nro & "A" & ETX
                cmd = cmd & CalcularXOR(cmd)
            Case "INIB"
                cmd = STX & "R" & RelAct.Nro & "B" & ETX
                cmd = cmd & CalcularXOR(cmd)
            Case "INID"
                cmd = STX & "R" & RelAct.Nro & "D" & ETX
                cmd = cmd & CalcularXOR(cmd)
            Case "LEER"
                cmd = STX & "R" & RelAct.Nro & "0" & ETX
                cmd = cmd & CalcularXOR(cmd)
            Case "BORRAR"
                cmd = STX & "R" & RelAct.Nro & "2" & ETX
                cmd = cmd & CalcularXOR(cmd)
            Case "SINCRO"
                ' The clock stamp is the ten characters of yyMMddHHmm with the weekday inserted
                ' after the sixth, so the date part comes first, then the weekday, then hour and
                ' minute.
                cmd = STX & "R" & RelAct.Nro & "1"
                '   Envío los datos de Fecha y Hora
                For i As Byte = 0 To 5
                    cmd = cmd & Format(Now, "yyMMddHHmm")(i)
                Next
                ' The + is evaluated before the &, and DayOfWeek counts Sunday as 0, so this
                ' appends a digit from 1 for Sunday to 7 for Saturday.
                cmd = cmd & Now.DayOfWeek + 1
                For i As Byte = 6 To 9
                    cmd = cmd & Format(Now, "yyMMddHHmm")(i)
                Next
                cmd = cmd & ETX
                cmd = cmd & CalcularXOR(cmd)
            Case Else
                cmd = Cmd_Str
        End Select

        '   Espera hasta que haya finalizado la respuesta
        SyncLock lockRsp
            ' Clearing the buffer before writing keeps bytes from an earlier exchange from
            ' counting toward this reply's length.
            Rsp_ASCII = ""
        End SyncLock

        Select Case RelAct.TipoCom
            Case "0"    '   COM

                Try
                    ' The serial encoding must match AscExt and ChrExt so that ReadExisting in the
                    ' receive handler decodes bytes the same way.
                    SerialPort1.Encoding = System.Text.Encoding.GetEncoding(850)
                    SerialPort1.Write(cmd)
                    LogDebug("[" & RelAct.PuertoCom & ":" & RelAct.Velocidad & "] >>> " & cmd)
                Catch ex As Exception
                    Rsp_Hex = "El puerto está cerrado:"
                    LogDebug("[" & RelAct.PuertoCom & ":" & RelAct.Velocidad & "] - El puerto está cerrado!")
                    Return (False)
                End Try

                v_TimeOut = SysTimeOut
                tmr_TimeOut.Enabled = True

                ' The buffer is filled by SerialPort1_DataReceived on another thread; DoEvents
                ' keeps the form and the timer tick running while this loop spins.
                Do While Rsp_ASCII.Length < LongRsp And v_TimeOut > 0
                    Application.DoEvents()
                Loop

                ' Reaching zero means the timer ran out before LongRsp characters arrived, even if
                ' part of a reply is in Rsp_ASCII.
                If v_TimeOut = 0 Then
                    Rsp_Hex = "TimeOut!"
                    LogDebug("[" & RelAct.PuertoCom & ":" & RelAct.Velocidad & "] <<< Timeout!")
                    Return (False)
                Else
                    Rsp_Hex = StrToHex(Rsp_ASCII)
                    LogDebug("[" & RelAct.PuertoCom & ":" & RelAct.Velocidad & "] <<< " & Rsp_ASCII & " - LongRsp = " & LongRsp & " - LongReal = " & Rsp_ASCII.Length)
                    Return (True)
                End If

            Case "1"    '   TCP/IP
                ' Each TCP check below fails with its own message in Rsp_Hex, in order: no client,
                ' not connected, stream not readable and writable.
                If sckTCP Is Nothing Then
                    Rsp_Hex = "El socket no está creado."
                    LogDebug("[" & RelAct.Ip & ":" & RelAct.PuertoTCP & "] - El socket no está creado!")
                    Return (False)
                Else
                    If sckTCP.Client.Connected = False Then
                        Rsp_Hex = "La conexión está cerrada."
                        LogDebug("[" & RelAct.Ip & ":" & RelAct.PuertoTCP & "] - La conexión esta cerrada!")
                        Return (False)
                    Else
                        If (sckTCP.GetStream.CanWrite And sckTCP.GetStream.CanRead) = False Then
                            Rsp_Hex = "No se puede escribir/leer."
                            LogDebug("[" & RelAct.Ip & ":" & RelAct.PuertoTCP & "] - No se puede escribir/leer el socket.")
                            Return (False)
                        Else
                            Dim bEnv() As Byte = System.Text.Encoding.GetEncoding(850).GetBytes(cmd)
                            Dim nsSck As NetworkStream = sckTCP.GetStream

                            nsSck.Write(bEnv, 0, bEnv.Length)
                            LogDebug("[" & RelAct.Ip & ":" & RelAct.PuertoTCP & "] >>> " & cmd)

                            v_TimeOut = SysTimeOut
                            tmr_TimeOut.Enabled = True

                            ' New Byte(256) gives 257 slots, the largest chunk taken from one
                            ' Read.
                            Dim bRsp As Object = New Byte(256) {}
                            Dim intCadenaLeida As Integer = 0

                            ' ReceiveTimeout is in milliseconds, so a SysTimeOut of 5 lets a
                            ' single Read block for up to 10000 ms; a Read that times out throws
                            ' and lands in the Catch below.
                            sckTCP.ReceiveTimeout = SysTimeOut * 2000
                            Try

                                ' Each pass appends whatever the socket delivered, so a reply
                                ' split across several reads is joined here until LongRsp
                                ' characters are present.
                                Do While Rsp_ASCII.Length < LongRsp And v_TimeOut > 0
                                    intCadenaLeida = nsSck.Read(bRsp, 0, bRsp.Length)
                                    Rsp_ASCII = Rsp_ASCII & System.Text.Encoding.GetEncoding(850).GetString(bRsp, 0, intCadenaLeida)
                                    Application.DoEvents()
                                Loop

                                If v_TimeOut = 0 Then
                                    LogDebug("[" & RelAct.Ip & ":" & RelAct.PuertoTCP & "] <<< " & Rsp_ASCII & " - TimeOut!")
                                    Rsp_Hex = "TimeOut! "
                                    Return (False)
                                Else
                                    Rsp_Hex = StrToHex(Rsp_ASCII)
                                    LogDebug("[" & RelAct.Ip & ":" & RelAct.PuertoTCP & "] <<< " & Rsp_ASCII & " - LongRsp = " & LongRsp & " - LongReal = " & Rsp_ASCII.Length)
                                    Return (True)
                                End If
                            Catch ex As Exception
                                LogDebug("[" & RelAct.Ip & ":" & RelAct.PuertoTCP & "] <<< " & Rsp_ASCII & " - " & ex.Message)
                                Rsp_Hex = "TimeOut! "
                                Return (False)
                            End Try
                        End If
                    End If
                End If
        End Select

    End Function

    ''' <summary>
    ''' Writes only when SysDebug is set; a failure to open the file is reported on the console
    ''' instead of being thrown.
    ''' </summary>
    Public Sub LogDebug(ByVal logLinea As String)
        If SysDebug Then
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Debug.log") Then
                ' Past 4194304 bytes (4 MiB) the current log is renamed with a timestamp suffix,
                ' so the StreamWriter below starts a fresh Debug.log.
                If My.Computer.FileSystem.GetFileInfo(Application.StartupPath & "\Debug.log").Length > 4194304 Then
                    My.Computer.FileSystem.RenameFile(Application.StartupPath & "\Debug.log", "Debug_" & Format(Now, "yyyyMMdd_HHmmss") & ".log")
                End If
            End If
            Try
                Dim vLog As New StreamWriter(Application.StartupPath & "\Debug.log", True)
                vLog.WriteLine(logLinea)
                vLog.Close()
            Catch ex As Exception
                LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Error abriendo Debug.log", ex.Message, 2)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same rotation and append rules as LogDebug, but always active and writing to Tareas.log.
    ''' </summary>
    Public Sub LogArc(ByVal logLinea As String)
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Tareas.log") Then
            If My.Computer.FileSystem.GetFileInfo(Application.StartupPath & "\Tareas.log").Length > 4194304 Then
                My.Computer.FileSystem.RenameFile(Application.StartupPath & "\Tareas.log", "Tareas_" & Format(Now, "yyyyMMdd_HHmmss") & ".log")
            End If
        End If
        Try
            Dim vLog As New StreamWriter(Application.StartupPath & "\Tareas.log", True)
            vLog.WriteLine(logLinea)
            vLog.Close()
        Catch ex As Exception
            LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Error abriendo Tareas.log", ex.Message, 2)
        End Try
    End Sub

    Public Sub LogMon(ByVal colDes As String, ByVal colCom As String, ByVal colRel As String, ByVal colCmd As String, ByVal colRsp As String, ByVal nivErr As Byte)
        ' The new row's first cell takes the current time; the caller's columns follow in cells 1
        ' to 5.
        Consola.Rows.Add(Now)
        With Consola.Rows.Item(Consola.Rows.Count - 1)
            .Cells(1).Value = colRel
            .Cells(2).Value = colDes
            .Cells(3).Value = colCom
            .Cells(4).Value = colCmd
            .Cells(5).Value = colRsp
            ' Level 1 colours the text, 2 and 3 also colour the background; any other level leaves
            ' the default style.
            Select Case nivErr
                Case 1
                    .DefaultCellStyle.ForeColor = Color.DarkRed
                Case 2
                    .DefaultCellStyle.ForeColor = Color.White
                    .DefaultCellStyle.BackColor = Color.DarkRed
                Case 3
                    .DefaultCellStyle.ForeColor = Color.White
                    .DefaultCellStyle.BackColor = Color.DarkGray
            End Select

        End With
        ' Removing the oldest rows caps the grid at 500 entries.
        Do While Consola.Rows.Count > 500
            Consola.Rows.Remove(Consola.Rows.Item(0))
        Loop
        ' Scrolling to the last row keeps the newest entry visible; DoEvents repaints the grid
        ' during long-running loops.
        Consola.FirstDisplayedCell = Consola.Item(0, Consola.RowCount - 1)
        Consola.ClearSelection()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Overwrites the response cell of the most recent row, so a LogMon call must have added the
    ''' row this result belongs to.
    ''' </summary>
    Public Sub EdtMon(ByVal colRsp As String, ByVal nivErr As Byte)
        With Consola.Rows.Item(Consola.Rows.Count - 1)
            .Cells(5).Value = colRsp
            Select Case nivErr
                Case 1
                    .Cells(5).Style.ForeColor = Color.OrangeRed
                Case 2
                    .Cells(5).Style.ForeColor = Color.DarkRed
            End Select
            Consola.ClearSelection()
            Application.DoEvents()
        End With
    End Sub

    ''' <summary>
    ''' Each character becomes its code page 850 byte as two uppercase hex digits plus a space, so
    ''' "AB" gives "41 42 " with a trailing space.
    ''' </summary>
    Public Function StrToHex(ByVal AsciiStr As String) As String
        Dim cadena As String
        cadena = ""
        Dim linea As String
        Dim hexa As String
        For i = 0 To AsciiStr.Length - 1
            linea = AsciiStr.Chars(i)
            hexa = AscExt(linea).ToString("X")
            If hexa.Length < 2 Then hexa = "0" & hexa
            cadena = cadena & hexa & " "
        Next
        Return cadena
    End Function

    ''' <summary>
    ''' The rightmost digit is bit 0: "101" gives 1 + 0*2 + 1*4 = 5, returned as the character for
    ''' byte 5. The total is held in a Byte, so the input has to fit in eight digits.
    ''' </summary>
    Public Function BinToStr(ByVal BinStr As String) As String
        Dim Tot As Byte
        Tot = 0
        For i = 0 To BinStr.Length - 1
            Tot = Tot + (2 ^ i) * CByte(Mid(BinStr, Len(BinStr) - i, 1))
        Next
        Return (ChrExt(Tot))
    End Function

    ''' <summary>
    ''' Converts one byte to its code page 850 character, the reverse of AscExt.
    ''' </summary>
    Public Function ChrExt(ByVal vASCII As Byte) As String
        Dim nArr(0) As Byte
        nArr(0) = vASCII
        Return (System.Text.Encoding.GetEncoding(850).GetString(nArr))
    End Function

    Public Function AscExt(ByVal vCHAR As Char) As Byte
        Return (System.Text.Encoding.GetEncoding(850).GetBytes(vCHAR)(0))
    End Function

    ''' <summary>
    ''' XOR of every character's byte, start and end markers included: "AB" gives &amp;H41 Xor
    ''' &amp;H42 = &amp;H03, returned as one character through ChrExt.
    ''' </summary>
    Public Function CalcularXOR(ByVal Linea As String) As Char
        Dim vXOR As Byte
        For i As Byte = 0 To Linea.Length - 1
            vXOR = vXOR Xor AscExt(Linea.Substring(i, 1))
        Next
        Return (ChrExt(vXOR))
    End Function

    ''' <summary>
    ''' Takes a date string whose first two characters are the day and characters four and five the
    ''' month, and chooses the current year or the one before.
    ''' </summary>
    Public Function Ano(ByVal Fecha As String) As String
        Dim vAno As String
        Dim vFechaHoy As Integer
        vAno = Now.Year
        Try
            ' Month and zero-padded day are concatenated before becoming an Integer, so month 3
            ' day 5 gives 305. A record with day 20 and month 12 gives 1220, which is greater, so
            ' it is treated as belonging to the previous year.
            vFechaHoy = Now.Month & Format(Now.Day, "00")
            If IsNumeric(Fecha.Substring(3, 2) & Fecha.Substring(0, 2)) AndAlso CInt(Fecha.Substring(3, 2) & Fecha.Substring(0, 2)) > vFechaHoy Then vAno = Now.Year - 1
        Catch ex As Exception
            LogArc(Now & " DEBUG >>> Error en la rutina de calculo de año. Mensaje de sistema: " & ex.Message)
        End Try
        Return vAno
    End Function


    ''' <summary>
    ''' Checks a fixed-width record line; on a bad field it appends a marker to Fichada (passed
    ''' ByRef) so the caller can log the reason.
    ''' </summary>
    Private Function ValidarFichada(ByRef Fichada As String) As Boolean
        Dim Numero As String
        Dim Fecha As String
        Dim Hora As String
        Dim Evento As String
        Dim Registrador As String
        Try
            ' Model "6" records have a ten-character card number; other models use five characters
            ' and every later field starts five positions earlier.
            If RelAct.Modelo = "6" Then
                Numero = Fichada.Substring(0, 10)
                Fecha = Fichada.Substring(11, 10)
                Hora = Fichada.Substring(22, 5)
                Registrador = Fichada.Substring(28, 2)
                Evento = Fichada.Substring(31, 2)
            Else
                Numero = Fichada.Substring(0, 5)
                Fecha = Fichada.Substring(6, 10)
                Hora = Fichada.Substring(17, 5)
                Registrador = Fichada.Substring(23, 2)
                Evento = Fichada.Substring(26, 2)
            End If


            ' Checks run in the order date, time, card, event, and only the first failing field is
            ' marked.
            If Not IsDate(Fecha) Then
                Fichada = Fichada & " *** FECHA ERRONEA ***"
                Return False
            End If
            If Not IsDate(Hora) Then
                Fichada = Fichada & " *** HORA ERRONEA ***"
                Return False
            End If
            If Not IsNumeric(Numero) Then
                Fichada = Fichada & " *** TARJETA ERRONEA ***"
                Return False
            End If
            If Not IsNumeric(Evento) Then
                Fichada = Fichada & " *** EVENTO ERRONEO ***"
                Return False
            End If

        Catch ex As Exception
            Return (False)
        End Try
        Return (True)
    End Function


    ''' <summary>
    ''' Returns 0 for a new record, 1 when it already exists in the Fichadas table or earlier in the
    ''' current batch, and 2 when the database query fails.
    ''' </summary>
    Public Function ValidarDuplicada(ByVal Fichada As String, ByVal NroFicAct As Int16) As Byte
        Dim cmdSql As String = ""
        Dim vFecha As String
        Dim vHora As Integer
        Dim vNumero As String
        Dim vRegistrador As String
        Dim vEvento As String

        cmdSql = "SELECT * FROM Fichadas WHERE fichada_fecha = ?" & _
            " AND fichada_hora = ?" & _
            " AND fichada_numero = ?" & _
            " AND fichada_registrador = ?" & _
            " AND fichada_evento = ?"

        If RelAct.Modelo = "6" Then
            ' Reorders the date parts as four characters, then two, then two, the same
            ' eight-character layout AlertaTecnica writes with yyyyMMdd.
            vFecha = Fichada.Substring(17, 4) & Fichada.Substring(14, 2) & Fichada.Substring(11, 2)
            ' The time is stored as minutes since midnight: hour 8 and minute 30 give 8 * 60 + 30
            ' = 510.
            vHora = (CInt(Fichada.Substring(22, 2)) * 60) + CInt(Fichada.Substring(25, 2))
            vNumero = Fichada.Substring(0, 10)
            vRegistrador = Fichada.Substring(28, 1)
            vEvento = Fichada.Substring(31, 2)
        Else
            vFecha = Fichada.Substring(12, 4) & Fichada.Substring(9, 2) & Fichada.Substring(6, 2)
            vHora = (CInt(Fichada.Substring(17, 2)) * 60) + CInt(Fichada.Substring(20, 2))
            vNumero = Fichada.Substring(0, 5)
            vRegistrador = Fichada.Substring(24, 1)
            vEvento = Fichada.Substring(26, 2)
        End If

        Try
            datFic = New OleDbDataAdapter(cmdSql, cnnGral)
            ' OleDb parameters bind by position, so these five must be added in the same order as
            ' the question marks in cmdSql.
            datFic.SelectCommand.Parameters.AddWithValue("@fecha", vFecha)
            datFic.SelectCommand.Parameters.AddWithValue("@hora", vHora)
            datFic.SelectCommand.Parameters.AddWithValue("@numero", vNumero)
            datFic.SelectCommand.Parameters.AddWithValue("@registrador", vRegistrador)
            datFic.SelectCommand.Parameters.AddWithValue("@evento", vEvento)
            dstFic = New DataTable
            datFic.Fill(dstFic)
        Catch ex As Exception
            EdtMon("Error al validar duplicadas! - Error: " & ex.Message, ErrCod.Alerta)
            LogArc("Error al validar duplicadas! - Error: " & ex.Message & " - Fichada(" & NroFicAct & "): " & Fichada)
            AlertaTecnica(ex.Message, 4)
            Return (2)
        End Try

        Try
            If dstFic.Rows.Count > 0 Then Return (1)
            ' Only the first NroFicAct rows of Fichadas are compared, which are the records
            ' already accepted from the current batch.
            For i As Int16 = 0 To NroFicAct - 1
                If Fichada = Fichadas(i, 0) Then
                    Return (1)
                End If
            Next
            Return (0)
        Catch ex As Exception
            LogArc(Now & " DEBUG >>>  Validacion de fichada duplicada. ERROR= " & ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Logs an alert to the console and the AlertasTecnicos table, then optionally mails it,
    ''' according to the per-type flags.
    ''' </summary>
    Public Function AlertaTecnica(ByVal ErrInf As String, ByVal ErrTip As Byte) As Boolean

        '   ErrTip: códigos de tipos de Error:
        '       0 = Sin Comunicación
        '       1 = Fuera de Hora
        '       2 = Fichadas Erróneas
        '   ErrInf:
        '       En el caso de los dos primeros, usar para decimales cuántas horas pasaron
        '       Cuando es un error con las fichadas, poner el número de fichadas erróneas.

        If ErrTip < 3 Then
            ' Types 0 to 2 reset this clock's counter for that error type in ErrTec; other codes,
            ' such as the 4 sent by ValidarDuplicada, leave the counters untouched.
            ErrTec(RelAct.Id, ErrTip) = 0
        End If

        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Alerta Técnico", TipoErrMon(ErrTip), 2)

        SQLQuery = "INSERT INTO AlertasTecnicos (alr_fecha, alr_hora, alr_idReloj, alr_descripcion, alr_informacion)  VALUES (?, ?, ?, ?, ?)"
        cmdGral = New OleDbCommand(SQLQuery, cnnGral)
        cmdGral.Parameters.AddWithValue("@fecha", Format(Now, "yyyyMMdd"))
        cmdGral.Parameters.AddWithValue("@hora", Format(Now, "HH:mm:ss"))
        cmdGral.Parameters.AddWithValue("@idReloj", RelAct.Id)
        ' If() turns a missing description or information text into an empty string before it is
        ' bound.
        cmdGral.Parameters.AddWithValue("@descripcion", If(TipoError(ErrTip), ""))
        cmdGral.Parameters.AddWithValue("@informacion", If(ErrInf, ""))

        Try
            cmdGral.ExecuteNonQuery()
        Catch ex As Exception
            LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Error insertando Alerta Técnica", "Error:" & ex.Message, 2)
            LogArc("Insertando Alerta Técnica en BD: Error - " & ex.Message)
            ' When the insert fails the function returns at once, so no mail is sent for that
            ' alert.
            Return (False)
        End Try
        LogArc("Insertando Alerta Técnica en BD: OK")

        ' A mail needs both the global switch and the flag for its type; codes without a Case here
        ' never send mail.
        If EnviarMailAct Then
            '   Enviamos el mail de notificacion

            Select Case ErrTip
                Case 0
                    If EnviarATSinCom Then
                        EnviarMail("Chekin XXI - Alerta Técnico: Sin Comunicación", _
                                   "El sistema no puede comunicarse con el registrador """ & RelAct.Nro & " - " & RelAct.Descripcion & """." & _
                                   vbLf & "Esta Alerta Técnica se generó luego de que este error se produjera " & SysETSinCom & " veces.")
                    End If
                Case 1
                    If EnviarATFueHor Then
                        EnviarMail("Chekin XXI - Alerta Técnico: Fuera de Hora", _
                                   "El sistema detectó que el registrador """ & RelAct.Nro & " - " & RelAct.Descripcion & """. está fuera de hora." & _
                                   vbLf & "Esta Alerta Técnica se generó luego de que este error se produjera " & SysETFueHor & " veces.")
                    End If
                Case 2
                    If EnviarATFicErr Then
                        EnviarMail("Chekin XXI - Alerta Técnico: Fichadas Erróneas", _
                                   "Se han descargado fichadas erróneas del registrador """ & RelAct.Nro & " - " & RelAct.Descripcion _
                                   & vbLf & """.Esta Alerta Técnica se generó luego de que este error se produjera " & SysETFicErr & " veces.")
                    End If
            End Select
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Each tick lowers the countdown that the wait loops in Enviar check, and the timer stops
    ''' itself at zero.
    ''' </summary>
    Private Sub tmr_TimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_TimeOut.Tick
        v_TimeOut = v_TimeOut - 1
        If v_TimeOut = 0 Then
            tmr_TimeOut.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' SerialPort raises this event on a worker thread, so appends take the same lock that Enviar
    ''' uses to clear the buffer.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        SyncLock lockRsp
            Rsp_ASCII = Rsp_ASCII & SerialPort1.ReadExisting()
        End SyncLock
    End Sub

End Class
