' Recalculates stored anomaly results for one processing date, writes single punches into external
' attendance tables, builds time-profile commands for access terminals, and talks to a terminal
' over a serial port or TCP. The recalculation reloads each result with its punches, sorts them,
' and updates the shared General.oPersona and General.oCategoria before calling the anomaly and
' justification routines and saving. The profile builder turns every accesoshorarios row into a
' fixed-layout text block through fDevolverCmdPerfil and queues one combined command per active
' terminal. Terminal traffic goes through Enviar, which frames known commands with STX/ETX and an
' XOR checksum from CalcularXOR. Enviar reports the reply as hex text from StrToHex, and AscExt
' and ChrExt convert characters to and from code page 850 bytes.
Option Explicit On

Imports System.Data.OleDb
Imports System.Math

Partial Module modProsesamiento
    ''' <summary>
    ''' Walks every resultados row whose res_fecha equals sfecha in idresultado order and rebuilds
    ''' and saves each one. The first error shows a message box and abandons the remaining rows.
    ''' </summary>
    Public Sub pRecalcularAnormalidadesUltimoProceso(ByVal sfecha As String, ByVal CNX As Data.OleDb.OleDbConnection)
        Dim cmd1 As New OleDbCommand
        Dim cmd2 As New OleDbCommand
        Dim rs1 As OleDbDataReader
        Dim rs2 As OleDbDataReader
        Dim oResultado As New cResultado
        Dim oFichada As New cFichada

        frmPrincipal.lblProcesando.Text = "Recalculando Anormalidades fecha " & sfecha
        frmPrincipal.lblProcesando.Refresh()
        Try

            ' The connection is opened only if it is closed, so a caller may pass it already open.
            ' It is not closed here.
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            cmd1.Connection = CNX
            cmd1.CommandText = "select * from resultados " & _
                                "where res_fecha = ? order by idresultado"
            cmd1.Parameters.AddWithValue("?", sfecha)
            rs1 = cmd1.ExecuteReader
            Do While rs1.Read
                ' The row is used only for its id. The full result comes from fBuscarResultado,
                ' and its punch list is replaced below.
                oResultado = fBuscarResultado(rs1.Item("idresultado"), CNX)

                oResultado.Fichadas = New List(Of cFichada)
                cmd2.CommandText = "select * from fichadasresultado where idresultado = ?"
                cmd2.Parameters.Clear()
                cmd2.Parameters.AddWithValue("?", oResultado.ID)
                cmd2.Connection = CNX
                rs2 = cmd2.ExecuteReader
                Do While rs2.Read
                    oFichada = New cFichada
                    oFichada.Fecha = rs2.Item("fichada_res_fecha")
                    oFichada.Hora = rs2.Item("fichada_res_hora")
                    ' A punch stored under the day before the result's date has 1440 subtracted
                    ' from its Hora, and one from the day after has 1440 added. After sorting,
                    ' earlier-day punches then come before same-day ones and later-day punches
                    ' after them.
                    If oFichada.Fecha < oResultado.Fecha Then oFichada.Hora = oFichada.Hora - 1440
                    If oFichada.Fecha > oResultado.Fecha Then oFichada.Hora = oFichada.Hora + 1440
                    oResultado.Fichadas.Add(oFichada)
                Loop
                rs2.Close()
                ' Sorting must follow the Hora adjustment above, since the adjusted values decide
                ' the order.
                oResultado.Fichadas = fOrdenarFichadas(oResultado.Fichadas)

                Dim E1 As String = oResultado.AnorE1
                Dim E2 As String = oResultado.AnorE2
                Dim S1 As String = oResultado.AnorS1
                Dim S2 As String = oResultado.AnorS2

                ' The person and category are placed in the General globals because the anomaly
                ' calculation receives them from there. Each result overwrites the previous
                ' result's values.
                General.oPersona = General.fBuscarPersona(oResultado.idPersona, CNX)
                General.oCategoria = fBuscarCategoria(General.oPersona.Categoria, General.oCNX)

                frmPrincipal.lblInfo.Text = "Persona " & General.oPersona.Apellido & ", " & General.oPersona.Nombre
                frmPrincipal.lblProcesando.Refresh()
                ' Anomalies are recalculated first and justifications from news are applied to
                ' that output. Reversing the two calls would justify stale anomalies.
                oResultado = fCalcularAnormalidades(oResultado, General.oPersona, General.oCategoria, CNX)
                oResultado = fAplicarNovedadesJustificacion(oResultado, CNX)
                ' Cambio is set to True so pActualizarResultado treats the result as modified.
                oResultado.Cambio = True
                pActualizarResultado(oResultado, CNX, False)
            Loop
            rs1.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message & ". CMD= " & cmd1.CommandText, "Rutina RECALCULAR ANORMALIDADES DE FECHA DE ULTIMO PROCESO", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closes whichever reader is still open if an exception left the loop early.
            If rs2 IsNot Nothing AndAlso Not rs2.IsClosed Then rs2.Close()
            If rs1 IsNot Nothing AndAlso Not rs1.IsClosed Then rs1.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Executes cmd1 on cnxCC and adds a "graba CC" line to the monitoring list. It returns True on
    ''' success, or shows the command text and connection string and returns False on any exception.
    ''' </summary>
    Public Function fGrabarCC(ByVal oFichada As cFichada, ByVal cnxCC As Data.OleDb.OleDbConnection) As Boolean
        Dim cmd1 As New OleDbCommand
        Try
            If cnxCC.State = ConnectionState.Closed Then cnxCC.Open()
            fGrabarCC = False
            Dim sFecha As String = oFichada.Fecha
            cmd1.ExecuteNonQuery()
            frmPrincipal.pAgregarItmMonitoreo(Now, General.oRegistrador.Descripcion, "graba CC", "", 0)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message & " cmd= " & cmd1.CommandText & ", cnxString: " & cnxCC.ConnectionString, "Rutina fGrabarCC")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one punch into s_marsinfun and returns True, or shows the error and returns False.
    ''' </summary>
    Public Function fGrabar_Ralmedex(ByVal oFichada As cFichada, ByVal cnx As Data.OleDb.OleDbConnection) As Boolean
        Dim cmd As New OleDbCommand
        Try
            If cnx.State = ConnectionState.Closed Then cnx.Open()
            cmd.Connection = cnx
            fGrabar_Ralmedex = False

            Dim sFecha, Numero As String

            Numero = ""
            ' Left-pads the card number with spaces to ten characters, so "1234" becomes six
            ' spaces followed by "1234". A number of ten or more characters is used as is.
            If oFichada.Numero.Length < 10 Then
                For f As Integer = 1 To (10 - oFichada.Numero.Length)
                    Numero = " " & Numero
                Next f
            End If
            Numero = Numero & oFichada.Numero
            ' Reorders FechaSTR by taking characters 7-10, 4-5 and 1-2, so a date laid out as
            ' dd/mm/yyyy becomes yyyy-mm-dd. HoraSTR is then appended after a space.
            sFecha = (Mid(oFichada.FechaSTR, 7, 4) & "-" & Mid(oFichada.FechaSTR, 4, 2) & "-" & Mid(oFichada.FechaSTR, 1, 2) & " " & oFichada.HoraSTR)

            ' The movement code is " 1" by default and " 4" only when Evento is "1". Both values
            ' keep a leading space.
            Dim TMA As String = " 1"
            If oFichada.Evento = "1" Then
                TMA = " 4"
            End If
            ' The OLE DB parameters are positional, so the four AddWithValue calls must stay in
            ' column order.
            cmd.CommandText = "INSERT INTO s_marsinfun (tarcod,msffec,tmacod,relcod) values (?, ?, ?, ?)"
            cmd.Parameters.AddWithValue("?", Numero)
            cmd.Parameters.AddWithValue("?", sFecha)
            cmd.Parameters.AddWithValue("?", TMA)
            cmd.Parameters.AddWithValue("?", oFichada.Registrador)
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message & " cmd= " & cmd.CommandText & ", cnxString: " & cnx.ConnectionString, "Rutina fGrabar Talribex")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets a justification to -1 when its anomaly code is empty. E1 maps to justificacion1, S1 to
    ''' justificacion2, E2 to justificacion3 and S2 to justificacion4. The adjusted argument is
    ''' returned.
    ''' </summary>
    Public Function fQuitarJustificaciones(ByVal sResultado As cResultado) As cResultado
        Dim nResultado As New cResultado

        If sResultado.AnorE1 = "" Then sResultado.justificacion1 = -1
        If sResultado.AnorE2 = "" Then sResultado.justificacion3 = -1
        If sResultado.AnorS1 = "" Then sResultado.justificacion2 = -1
        If sResultado.AnorS2 = "" Then sResultado.justificacion4 = -1

        Return sResultado
    End Function
End Module
Module FuncionesProtocoloChkin
    ''' <summary>
    ''' Builds one profile command from all access-time rows and inserts it into comandos for every
    ''' active terminal of model 4, 5 or 6. It returns True if at least one row was inserted, and
    ''' False if none were or an exception occurred.
    ''' </summary>
    Public Function fGenerarComandoPerfiles(ByVal oCNX As OleDbConnection) As Boolean
        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader

        Dim contador As Integer
        Dim indice2, parte1 As String
        Dim existeLinea As Boolean = False

        Try
            cmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            cmd.CommandText = "select count(*) as CANT  from accesoshorarios"
            rs = cmd.ExecuteReader
            Do While rs.Read
                ' contador ends holding the row count of accesoshorarios. It later becomes the
                ' two-digit block count in the command.
                contador = rs.Item("CANT")
            Loop
            rs.Close()
            parte1 = ""
            cmd.CommandText = "select count (*) as cant from accesoshorarios"
            rs = cmd.ExecuteReader
            Do While rs.Read
                contador = rs.Item("cant")
            Loop
            rs.Close()
            cmd.CommandText = "select * from accesoshorarios"
            rs = cmd.ExecuteReader

            Do While rs.Read
                ' Each row is loaded into the shared General.oHorarioAccesos object, which is
                ' overwritten on the next row. Its text block from fDevolverCmdPerfil is appended
                ' to parte1 in reader order.
                General.oHorarioAccesos.Codigo = rs.Item("horacc_codigo")
                General.oHorarioAccesos.HoraDesde = rs.Item("horacc_desde")
                General.oHorarioAccesos.HoraHasta = rs.Item("horacc_hasta")
                General.oHorarioAccesos.Lunes = rs.Item("horacc_lunes")
                General.oHorarioAccesos.Martes = rs.Item("horacc_martes")
                General.oHorarioAccesos.Miercoles = rs.Item("horacc_miercoles")
                General.oHorarioAccesos.Jueves = rs.Item("horacc_jueves")
                General.oHorarioAccesos.Viernes = rs.Item("horacc_viernes")
                General.oHorarioAccesos.Sabado = rs.Item("horacc_sabado")
                General.oHorarioAccesos.Domingo = rs.Item("horacc_domingo")
                parte1 = parte1 & fDevolverCmdPerfil(General.oHorarioAccesos)
            Loop
            rs.Close()

            Dim cmd1 As New OleDbCommand
            cmd1.Connection = oCNX

            cmd.CommandText = "select * from registradores where  rel_modelo in ('4', '5', '6')"
            rs = cmd.ExecuteReader

            Do While rs.Read
                ' Only active terminals get a command. Inactive ones are skipped, and existeLinea
                ' stays unchanged for them.
                If rs.Item("rel_activo") = True Then
                    ' Command layout is the trimmed terminal number, then "P", the count formatted
                    ' "00", and all profile blocks. With 3 rows and terminal " 7 " it starts
                    ' "7P03". A count over 99 yields three digits.
                    indice2 = Trim(rs.Item("rel_numero")) & "P" & Format(contador, "00") & parte1
                    cmd1.CommandText = "INSERT INTO comandos (cmd_idreloj, cmd_comando, cmd_descripcion) " & " values (?, ?, ?)"
                    ' Clears the previous terminal's parameters because cmd1 is reused for every
                    ' insert.
                    cmd1.Parameters.Clear()
                    cmd1.Parameters.AddWithValue("?", rs.Item("idreloj"))
                    cmd1.Parameters.AddWithValue("?", indice2)
                    cmd1.Parameters.AddWithValue("?", "Alta Perfiles")
                    cmd1.ExecuteNonQuery()
                    existeLinea = True
                End If
            Loop
            rs.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

            existeLinea = False
        Finally
            If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        End Try
        Return existeLinea
    End Function

    ''' <summary>
    ''' Produces Codigo, then two characters each from fHoraIntStr at positions 1-2 and 4-5 for
    ''' HoraDesde and then HoraHasta, then an eight-character day mask.
    ''' </summary>
    Public Function fDevolverCmdPerfil(ByVal oHorarioAccesos As cHorarioAccesos) As String
        Dim perfil As String
        ' The first mask character is always "1". Positions 2 to 8 stand for Saturday, Friday,
        ' Thursday, Wednesday, Tuesday, Monday and Sunday. With only Monday and Friday set, the
        ' mask is "10100010".
        perfil = "10000000"
        If oHorarioAccesos.Domingo = True Then
            perfil = Mid(perfil, 1, 7) & "1"
        End If
        If oHorarioAccesos.Lunes = True Then
            perfil = Mid(perfil, 1, 6) & "1" & Mid(perfil, 8, 1)
        End If
        If oHorarioAccesos.Martes = True Then
            perfil = Mid(perfil, 1, 5) & "1" & Mid(perfil, 7, 2)
        End If
        If oHorarioAccesos.Miercoles = True Then
            perfil = Mid(perfil, 1, 4) & "1" & Mid(perfil, 6, 3)
        End If
        If oHorarioAccesos.Jueves = True Then
            perfil = Mid(perfil, 1, 3) & "1" & Mid(perfil, 5, 4)
        End If
        If oHorarioAccesos.Viernes = True Then
            perfil = Mid(perfil, 1, 2) & "1" & Mid(perfil, 4, 5)
        End If
        If oHorarioAccesos.Sabado = True Then
            perfil = Mid(perfil, 1, 1) & "1" & Mid(perfil, 3, 6)
        End If
        perfil = oHorarioAccesos.Codigo & Mid(fHoraIntStr(oHorarioAccesos.HoraDesde), 1, 2) & (Mid(fHoraIntStr(oHorarioAccesos.HoraDesde), 4, 2) & Mid(fHoraIntStr(oHorarioAccesos.HoraHasta), 1, 2) & (Mid(fHoraIntStr(oHorarioAccesos.HoraHasta), 4, 2) & perfil))
        Return perfil
    End Function

    ''' <summary>
    ''' Sends a command and expects a one-byte reply. It succeeds only when that byte renders as hex
    ''' "06", the ACK byte. Every outcome is shown in a message box.
    ''' </summary>
    Public Function EnviarComando(ByVal Comando As String, ByVal Descripcion As String) As Boolean
        Dim x, y As String
        Dim l As Short
        Dim ret As Boolean
        x = ""
        y = Comando
        l = 1
        ret = Enviar(y, l, x)
        If ret = True Then
            ' StrToHex appends a space after each byte, so the reply is trimmed before the
            ' comparison.
            If Trim(x) = "06" Then
                MessageBox.Show("cmd: " & Comando & " cmd(HEX): " & StrToHex(Comando) & " = OK " & x)
                EnviarComando = True
            Else
                MessageBox.Show("cmd: " & Comando & " cmd(HEX): " & StrToHex(Comando) & " = Error: " & x)
                EnviarComando = False
            End If
        Else
            MessageBox.Show("cmd: " & Comando & " cmd(HEX): " & StrToHex(Comando) & " = Error: " & x)
            EnviarComando = False
        End If
    End Function

    ''' <summary>
    ''' Sends Cmd_Str to the terminal in General.oRegistrador and collects at least LongRsp
    ''' characters of reply. On success Rsp_Hex holds the reply in hex, and on failure it holds an
    ''' error message. A TipoComunicacion other than 0 or 1 returns False and leaves Rsp_Hex
    ''' untouched.
    ''' </summary>
    Public Function Enviar(ByVal Cmd_Str As String, ByRef LongRsp As Short, ByRef Rsp_Hex As String) As Boolean
        Dim oPuertoSerie As New IO.Ports.SerialPort

        Dim Wr_Buff As String
        Dim Rsp_Str As String

        Dim fTimeOut As Boolean
        Dim StartTime As DateTime
        Dim EndTime As DateTime

        Dim oClienteTCP As System.Net.Sockets.TcpClient

        ' Known keywords become frames built as STX, "R", the terminal number, a function
        ' character and ETX, followed by the XOR checksum of all those characters. "ACK" becomes
        ' the single ACK byte, and any other text is sent unchanged.
        Select Case Cmd_Str

            Case "ACK"
                Wr_Buff = Chr(6)

            Case "INIA"
                Wr_Buff = Chr(2) & "R" & General.oRegistrador.Numero & "A" & Chr(3)
                Wr_Buff = Wr_Buff & CalcularXOR(Wr_Buff)

            Case "INIB"
                Wr_Buff = Chr(2) & "R" & General.oRegistrador.Numero & "B" & Chr(3)
                Wr_Buff = Wr_Buff & CalcularXOR(Wr_Buff)

            Case "LEER"
                Wr_Buff = Chr(2) & "R" & General.oRegistrador.Numero & "0" & Chr(3)
                Wr_Buff = Wr_Buff & CalcularXOR(Wr_Buff)

            Case "BORRAR"
                Wr_Buff = Chr(2) & "R" & General.oRegistrador.Numero & "2" & Chr(3)
                Wr_Buff = Wr_Buff & CalcularXOR(Wr_Buff)

            ' The clock frame sends yyMMdd, then the VB Weekday value with Sunday as 1, then HHmm.
            ' Each part reads Now separately, so a minute boundary crossing between them can mix
            ' values.
            Case "SINCRO"
                Wr_Buff = Chr(2) & "R" & General.oRegistrador.Numero & "1"

                Dim i As Byte

                For i = 0 To 5  ' Formato "Año-Mes-Dia-DiaSemana-Hora-Minuto"
                    Wr_Buff = Wr_Buff & Format(Now, "yyMMddHHmm").Chars(i)
                Next i

                Wr_Buff = Wr_Buff & (Weekday(Now))

                For i = 6 To 9
                    Wr_Buff = Wr_Buff & Format(Now, "yyMMddHHmm").Chars(i)
                Next i

                Wr_Buff = Wr_Buff & Chr(3)

                Wr_Buff = Wr_Buff & CalcularXOR(Wr_Buff)

            Case Else
                Wr_Buff = Cmd_Str

        End Select

        Rsp_Str = ""

        Select Case General.oRegistrador.TipoComunicacion

            ' Serial mode polls ReadExisting until enough characters arrive or three seconds pass.
            ' DoEvents keeps the form responsive meanwhile. ReadTimeout does not apply to
            ' ReadExisting.
            Case 0 'En el caso de que sea por Puerto Serie

                oPuertoSerie.PortName = General.oRegistrador.serie 'Nombre
                oPuertoSerie.BaudRate = General.oRegistrador.Velocidad   'Velocidad
                oPuertoSerie.ReadTimeout = 3000

                Try
                    oPuertoSerie.Open()                    'Abro el puerto
                Catch ey As Exception
                    Rsp_Hex = "No se puede abrir el puerto serie"  'Si no puedo ¿Para qué sigo?
                    Return False
                End Try

                Try
                    oPuertoSerie.Encoding = System.Text.Encoding.GetEncoding(850)
                    oPuertoSerie.Write(Wr_Buff)   'Escribo en el puerto
                Catch ex As Exception
                    Rsp_Hex = "El puerto está cerrado:"
                    oPuertoSerie.Close()
                    Return False 'Necesito que el puerto esté abierto aquí
                End Try

                fTimeOut = False
                StartTime = Now
                EndTime = StartTime.AddSeconds(3)

                ' Once LongRsp characters have arrived the loop exits, even if the deadline has
                ' also passed. Extra characters read in the same call are kept.
                While (Rsp_Str.Length() < LongRsp And fTimeOut = False) 'Leo del puerto

                    Rsp_Str = Rsp_Str & oPuertoSerie.ReadExisting()
                    System.Windows.Forms.Application.DoEvents()

                    If Now > EndTime Then
                        fTimeOut = True
                    End If

                End While

                oPuertoSerie.Close()

                If fTimeOut = True Then
                    Rsp_Hex = "TimeOut!"
                    Return False
                End If

                Rsp_Hex = StrToHex(Rsp_Str)
                Return True

            ' TCP mode starts an asynchronous connect and polls Connected for up to three seconds.
            ' Connect errors are swallowed, and the checks that follow turn a missing connection
            ' into a False return.
            Case 1 'Cliente Socket o TCP 

                Dim response_buff() As Byte
                Dim out_len As Integer

                fTimeOut = False
                StartTime = Now
                EndTime = StartTime.AddSeconds(3)

                oClienteTCP = New System.Net.Sockets.TcpClient

                Try

                    oClienteTCP.BeginConnect(General.oRegistrador.IP, General.oRegistrador.TCP, Nothing, Nothing)

                    While (oClienteTCP.Connected = False And fTimeOut = False)  'espero hasta 3 segundos o que se conecte
                        System.Windows.Forms.Application.DoEvents()
                        If Now > EndTime Then
                            fTimeOut = True
                        End If
                    End While

                Catch ex As Exception

                End Try

                If oClienteTCP.Connected = False Then Rsp_Hex = "La conexión está cerrada."

                If oClienteTCP Is Nothing Then
                    Rsp_Hex = "El socket no está creado."
                    Return False
                End If

                If oClienteTCP.Client Is Nothing OrElse Not oClienteTCP.Client.Connected() Then
                    Rsp_Hex = "La conexión está cerrada."
                    oClienteTCP.Close()
                    Return False
                End If

                If Not (oClienteTCP.GetStream.CanWrite And oClienteTCP.GetStream.CanRead) Then
                    Rsp_Hex = "No se puede escribir/leer."
                    oClienteTCP.Close()
                    Return False
                End If

                Dim enviarBytes As [Byte]() = System.Text.Encoding.GetEncoding(850).GetBytes(Wr_Buff)

                Dim streamSocket As System.Net.Sockets.NetworkStream = oClienteTCP.GetStream

                streamSocket.Write(enviarBytes, 0, enviarBytes.Length)

                fTimeOut = False
                StartTime = Now
                EndTime = StartTime.AddSeconds(3)

                ' The buffer has 257 bytes. Each Read appends its decoded bytes until LongRsp
                ' characters are collected or three seconds pass.
                response_buff = New [Byte](256) {}
                out_len = 0
                ' A Read that blocks past six seconds throws, which the Catch reports as "TimeOut!
                ' ". The Finally closes the client on every exit path.
                oClienteTCP.ReceiveTimeout = 6000

                Try

                    While (Rsp_Str.Length() < LongRsp And fTimeOut = False) 'Leo del puerto

                        out_len = streamSocket.Read(response_buff, 0, response_buff.Length)
                        Rsp_Str = Rsp_Str & System.Text.Encoding.GetEncoding(850).GetString(response_buff, 0, out_len)
                        System.Windows.Forms.Application.DoEvents()
                        If Now > EndTime Then
                            fTimeOut = True
                        End If
                    End While

                    If fTimeOut = True Then
                        Rsp_Hex = "TimeOut! "
                        Return False
                    End If

                    Rsp_Hex = StrToHex(Rsp_Str)
                    Return True

                Catch ex As Exception
                    Rsp_Hex = "TimeOut! "
                    Return False
                Finally
                    oClienteTCP.Close()
                End Try

        End Select

    End Function

    ''' <summary>
    ''' Renders each character as its code page 850 byte in two-digit uppercase hex followed by a
    ''' space. "A" plus the ACK byte gives "41 06 ", and an empty string gives "".
    ''' </summary>
    Public Function StrToHex(ByVal AsciiStr As String) As String

        Dim Salida As String
        Dim Cadena As String
        Dim i As Integer

        Salida = ""

        For i = 0 To AsciiStr.Length() - 1
            Cadena = AscExt(AsciiStr(i)).ToString("X")
            If Cadena.Length() < 2 Then Cadena = "0" + Cadena
            Salida = Salida + Cadena + " "
        Next

        StrToHex = Salida

    End Function

    ''' <summary>
    ''' XORs the code page 850 bytes of every character, including STX and ETX, and returns the
    ''' result as a character. For "AB" this is 41 xor 42, which is 03.
    ''' </summary>
    Public Function CalcularXOR(ByVal Linea As String) As Char
        Dim XorW As Byte
        Dim i As Byte
        Dim ch As Char

        For i = 0 To Linea.Length - 1
            ch = CChar(Linea.Substring(i, 1))
            XorW = XorW Xor AscExt(ch)
        Next

        CalcularXOR = ChrExt(XorW)
    End Function

    ''' <summary>
    ''' Returns the first byte of the character's code page 850 encoding. StrToHex and CalcularXOR
    ''' both rely on it.
    ''' </summary>
    Public Function AscExt(ByVal vCHAR As Char) As Byte
        Dim strTemp() As Byte
        Dim enc As System.Text.Encoding
        enc = System.Text.Encoding.GetEncoding(850)
        strTemp = enc.GetBytes(vCHAR)
        AscExt = strTemp(0)
    End Function

    ''' <summary>
    ''' Turns a single byte back into a one-character string through code page 850. This mirrors
    ''' AscExt, so checksum bytes match what Enviar writes.
    ''' </summary>
    Public Function ChrExt(ByVal vASCII As Byte) As String
        Dim arASCII(0) As Byte
        arASCII(0) = vASCII
        ChrExt = System.Text.Encoding.GetEncoding(850).GetString(arASCII)
    End Function

End Module
