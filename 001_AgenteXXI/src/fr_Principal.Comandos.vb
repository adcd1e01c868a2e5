' Turns visitor card removals into queued orders and sends the queued orders to the current reloj
' (RelAct). BajasVisitas reads pending records from Fichadas and writes one "Baja tarjeta" row
' into the Comandos table for each registradores row linked to the person's perfil.
' ProcesarComandos later reads the Comandos rows of the current reloj in idComando order, frames
' each with STX, "R", ETX and a CalcularXOR check, and sends it through EnviarComando. It deletes
' a row once the "06" reply comes back. BorrarReloj sends a bare clear order, and Desconectar and
' Abortar close the link. The methods share the form fields cnnGral, cmdGral, Respuesta,
' SysTimeOut, v_Retrys and ErrTec.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar
Imports System.Net.Sockets
Imports System.Data.OleDb

Partial Public Class fr_Principal
    Inherits System.Windows.Forms.Form

#Region "Declaraciones variables"

    'TCP/IP

    'Fichadas

#End Region

    ''' <summary>
    ''' Returns False at the first database error, or True after all CantRegs rows of Fichadas are
    ''' handled. Rows are read from index 1. Work done for earlier rows is not undone when a later
    ''' row fails.
    ''' </summary>
    Public Function BajasVisitas() As Boolean

        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Procesando Baja de Visitas", "...", 0)

        Dim TipoRegistro As String

        Dim l_IdPerfil As Long
        Dim l_IdReloj As Long
        Dim n_NroRel As String

        cmdGral = New OleDbCommand
        cmdGral.Connection = cnnGral

        ' Recorremos las fichadas pendientes...
        For i As Short = 1 To CantRegs
            ' Obtengo Tipo de Registro
            If RelAct.Modelo = "6" Then
                ' The record type sits at a fixed place that depends on the model: zero-based
                ' positions 31-32 for model "6" and 26-27 for the others. The same model test
                ' later picks a 10- or 5-character card.
                TipoRegistro = Fichadas(i, 0).Substring(31, 2)
            Else
                TipoRegistro = Fichadas(i, 0).Substring(26, 2)
            End If

            ' Only records of type "21" whose column 4 is "2" are processed. Every other record is
            ' skipped and changes nothing.
            If TipoRegistro = "21" And Fichadas(i, 4) = "2" Then

                ' Borro Persona de la BD Local
                SQLQuery = "UPDATE Personas SET per_numero = NULL WHERE idPersona = ?"

                cmdGral.CommandText = SQLQuery
                cmdGral.Parameters.Clear()
                ' Fichadas(i, 2) is the idPersona key. Both this update and the profile lookup
                ' below use it.
                cmdGral.Parameters.AddWithValue("@idPersona", Fichadas(i, 2))

                Try
                    cmdGral.ExecuteNonQuery()
                Catch ex As Exception
                    EdtMon("Error dando de baja visita " & Fichadas(i, 0).Substring(0, 5) & ": " & ex.Message, ErrCod.Alerta)
                    LogArc("Baja de visita: Error en update tabla Personas: Tarjeta=" & Fichadas(i, 0).Substring(0, 5) & " - Error: " & ex.Message)
                    LogArc("                Query (UPDATE): " & SQLQuery)
                    ' Nothing is inserted for this record when the update fails. Commands already
                    ' inserted for earlier records stay in Comandos.
                    Return False  ' Sale con error
                End Try

                Dim OleDBr1 As OleDbDataReader
                Dim OleDBCmd As OleDbCommand
                OleDBCmd = New OleDbCommand
                n_NroRel = "1"

                OleDBCmd.Connection = cmdGral.Connection

                OleDBCmd.CommandText = "select per_idperfil from personas where idpersona = ?"
                OleDBCmd.Parameters.AddWithValue("@idPersona", Fichadas(i, 2))
                ' This lookup runs after the update, but the update only cleared per_numero, so
                ' per_idperfil is still found.
                OleDBr1 = OleDBCmd.ExecuteReader()

                l_IdPerfil = 0
                While OleDBr1.Read
                    ' Only the last row read is kept. If no row matches, l_IdPerfil stays 0.
                    l_IdPerfil = OleDBr1("per_idperfil")
                End While
                OleDBr1.Close()
                OleDBCmd.Parameters.Clear()

                ' When no Personas row matched, l_IdPerfil is 0, and this query looks up relojes
                ' for perfil 0.
                OleDBCmd.CommandText = "select idreloj from accesosrelperfilregistradoreshorarios where idperfil = " & l_IdPerfil
                OleDBr1 = OleDBCmd.ExecuteReader()

                Dim l_Relojes As New List(Of Long)
                While OleDBr1.Read
                    l_Relojes.Add(OleDBr1("idreloj"))
                End While
                OleDBr1.Close()

                ' Each reloj linked to the perfil gets one insert for each registradores row it
                ' has. A perfil with three relojes, each with one number, yields three Comandos
                ' rows.
                For Each l_IdReloj In l_Relojes
                    OleDBCmd.CommandText = "select rel_numero from registradores where idreloj = " & l_IdReloj
                    OleDBr1 = OleDBCmd.ExecuteReader()

                    While OleDBr1.Read
                        n_NroRel = OleDBr1("rel_numero")
                        Dim sTarjeta As String = ""

                        If RelAct.Modelo = "6" Then
                            sTarjeta = Fichadas(i, 0).Substring(0, 10)
                        Else
                            sTarjeta = Fichadas(i, 0).Substring(0, 5)
                        End If

                        SQLQuery = "INSERT INTO Comandos " & _
                                    "(cmd_idReloj, cmd_comando, cmd_descripcion) " & _
                                    "VALUES (" & l_IdReloj & ", " & _
                                    "?, " & _
                                    "'Baja tarjeta')"
                        cmdGral.CommandText = SQLQuery
                        cmdGral.Parameters.Clear()
                        ' Example: rel_numero "3" and card "12345" give "3412345". With a
                        ' one-character reloj number, ProcesarComandos finds the type "4" at
                        ' Comando(3) and reads the card with Mid(Comando, 5, 5).
                        cmdGral.Parameters.AddWithValue("@cmd_comando", Trim(n_NroRel) & "4" & sTarjeta)

                        Try
                            cmdGral.ExecuteNonQuery()
                        Catch ex1 As Exception
                            EdtMon("Error insertando baja visita " & Fichadas(i, 0).Substring(0, 5) & ": " & ex1.Message, ErrCod.Alerta)
                            LogArc("Baja de visita: Error en insert tabla Comandos: Tarjeta=" & Fichadas(i, 0).Substring(0, 5) & " - Error: " & ex1.Message)
                            LogArc("                Query (INSERT): " & SQLQuery)
                            ' The reader is closed here because the Return skips the Close after
                            ' the loop.
                            OleDBr1.Close()
                            Return False  ' Sale con error
                        End Try
                    End While
                    OleDBr1.Close()
                Next
            End If
        Next

        ' cmdGral is released only on success. The error returns leave it pointing at the last
        ' command.
        cmdGral = Nothing
        Return True

    End Function

    ''' <summary>
    ''' Sends the literal "BORRAR" with no STX/ETX framing and no XOR. The clear counts as done only
    ''' when the trimmed reply is "06".
    ''' </summary>
    Public Function BorrarReloj() As Boolean

        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Borrando Registraciones", "...", 0)

        Dim AuxComando As String

        Respuesta = ""

        AuxComando = "BORRAR"

        Dim LongRsp As Short = 1
        If Enviar(AuxComando, LongRsp, Respuesta) = True Then

            If Trim(Respuesta) = "06" Then
                EdtMon("OK", ErrCod.Normal)
                LogArc("Borrando Registraciones: OK")
                Return True
            Else
                EdtMon("Error: " & Respuesta, ErrCod.Alerta)
                LogArc("Borrando Registraciones: Error - " & Respuesta)
                Return False
            End If

        Else
            ' A False from Enviar is reported as a timeout, whatever the cause.
            EdtMon("TimeOut!", ErrCod.Alerta)
            LogArc("Borrando Registraciones: Error - TimeOut!")
            Return False
        End If

    End Function

    ''' <summary>
    ''' Sends at most LoteCmd pending commands of the current reloj. Returns True when none are
    ''' pending or all are sent, and False on a query failure, exhausted retries, a reply other than
    ''' "06" or a failed delete of a segmented command.
    ''' </summary>
    Public Function ProcesarComandos() As Boolean

        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Procesar Comandos ", "Comienzo", 0)

        Dim iCantFilas As Short

        ' Recupera Lote de comandos para el reloj ACTUAL
        Try
            ' The order by idComando keeps commands in insertion order. Acknowledged rows are
            ' deleted, so after an abort the next call starts again at the row that failed.
            datCmd = New OleDb.OleDbDataAdapter("SELECT * FROM Comandos WHERE cmd_idReloj = " & RelAct.Id & " ORDER BY idComando ASC", cnnGral)
            dstCmd = New DataTable()
            datCmd.Fill(dstCmd)
        Catch ex As Exception
            EdtMon("Error al consultar comandos pendientes: " & ex.Message, ErrCod.Alerta)
            LogArc("Obtener comandos pendientes: Error - " & ex.Message)
            Return False
        End Try

        iCantFilas = dstCmd.Rows.Count

        Dim Comando As String = "" 'Comando a enviar al reloj

        If iCantFilas = 0 Then
            EdtMon("No hay comandos para enviar", ErrCod.Normal)
            LogArc("Envío de Comandos: No hay comandos para enviar")
            Return True
        Else

            ' Example: 25 pending rows with LoteCmd = 10 send rows 0-9 now. The other 15 wait for
            ' a later call.
            If iCantFilas > LoteCmd Then iCantFilas = LoteCmd  'Ajusta los comandos

            LogArc("Procesar Comandos: Comienzo")

            'Recorre el lote
            For i As Short = 0 To iCantFilas - 1
                Dim nCta As Short
                Dim Descripcion As String

                ' A "P" in the second character of cmd_Comando marks a profile command. It is
                ' split into a header frame plus one frame per 17-character segment.
                If dstCmd.Rows(i).Item("cmd_Comando").ToString().Chars(1) = "P" Then
                    ' With Option Strict Off, the Double quotient is rounded into a Short. A
                    ' 38-character command gives 38/17 ≈ 2.24, so nCta = 2.
                    nCta = Len(dstCmd.Rows(i).Item("cmd_Comando")) / 17
                    ' The array has nCta + 1 slots: slot 0 for the header and slots 1..nCta for
                    ' the segments.
                    Dim Perfiles() As String = New String(nCta) {}

                    'Primer perfil
                    Perfiles(0) = Microsoft.VisualBasic.Mid(dstCmd.Rows(i).Item("cmd_Comando"), 1, 4)

                    'Siguientes perfiles
                    For j As Short = 1 To nCta
                        ' Segment j starts at 5 + 17*(j-1): characters 5-21, then 22-38. Each
                        ' segment is reordered as its first character, then BinToStr of characters
                        ' 10-17, then characters 2-5 and 6-9.
                        Perfiles(j) = Microsoft.VisualBasic.Mid(dstCmd.Rows(i).Item("cmd_Comando"), 5 + 17 * (j - 1), 17)
                        Perfiles(j) = Microsoft.VisualBasic.Mid(Perfiles(j), 1, 1) & _
                                      BinToStr(Microsoft.VisualBasic.Mid(Perfiles(j), 10, 8)) & _
                                      Microsoft.VisualBasic.Mid(Perfiles(j), 2, 4) & _
                                      Microsoft.VisualBasic.Mid(Perfiles(j), 6, 4)
                    Next

                    ' Frame 0 carries the first four characters of cmd_Comando. Each later frame
                    ' carries the first character of cmd_Comando followed by one rebuilt segment.
                    For j As Short = 0 To nCta
                        If j > 0 Then
                            Comando = STX & "R" & Microsoft.VisualBasic.Mid(dstCmd.Rows(i).Item("cmd_Comando"), 1, 1) & Perfiles(j) & ETX
                        End If

                        If j = 0 Then
                            Comando = STX & "R" & Perfiles(j) & ETX
                        End If

                        ' The check value goes after ETX and is computed over the whole frame, STX
                        ' included.
                        Comando = Comando & CalcularXOR(Comando)

                        Dim Desc
                        Desc = ""
                        If j = 0 Then
                            ' Positions 5-6 of the header frame are the third and fourth
                            ' characters of cmd_Comando.
                            Desc = "Perfiles: " & Microsoft.VisualBasic.Mid(Comando, 5, 2)
                        Else
                            Desc = "Perfil: " & Microsoft.VisualBasic.Mid(Comando, 5, 1)
                        End If

                        ' Trata de enviar varias veces
                        For v_Retrys = 0 To SysRetrys
                            If Not EnviarComando(Comando, Desc) = True Then
                            Else
                                Exit For
                            End If
                        Next

                        'Comprobamos que no se hayan superado los reintentos
                        If v_Retrys > SysRetrys Then
                            ' ErrTec(RelAct.Id, 0) counts exhausted retries for this reloj. The
                            ' technical alert fires only when the count equals SysETSinCom
                            ' exactly, not on every failure after it.
                            ErrTec(RelAct.Id, 0) = ErrTec(RelAct.Id, 0) + 1
                            EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0), ErrCod.Alerta)
                            LogArc("Envío de Comandos: Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0))
                            If ErrTec(RelAct.Id, 0) = SysETSinCom Then
                                LogArc("*** ALERTA TÉCNICA: Sin Comunicación ***")
                                AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion, 0)
                            End If
                            LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Procesar Comandos ", "Abortado", 0)
                            LogArc("Procesar Comandos: Abortado!")
                            Return False
                        End If
                    Next

                    'Borro la transaccion
                    SQLQuery = "DELETE FROM Comandos WHERE idComando = " & dstCmd.Rows(i).Item("idComando")
                    ' The row is deleted only after the header and every segment were
                    ' acknowledged. A failed delete aborts the batch here, unlike the other
                    ' branch, which carries on.
                    cmdGral = New OleDb.OleDbCommand(SQLQuery, cnnGral)
                    Try
                        cmdGral.ExecuteNonQuery()
                    Catch ex As Exception
                        EdtMon("Error borrando comando - Error: " & ex.Message, ErrCod.Alerta)
                        LogArc("Envío de Comandos: Enviando " & dstCmd.Rows(i).Item("cmd_Descripcion") & " | ASCII=" & Comando & " | HEX=" & StrToHex(Comando) & " | Resultado = Error Borrando comando de la BD - Error: " & ex.Message)
                        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Procesar Comandos ", "Abortado", 0)
                        LogArc("Procesar Comandos: Abortado!")
                        Return False
                    End Try
                Else

                    ' Calculo del XOR para el comando (Chequeo de Errores)
                    Comando = STX & "R" & dstCmd.Rows(i).Item("cmd_Comando") & ETX
                    ' Plain commands are framed from the whole stored text.
                    Comando = Comando & CalcularXOR(Comando)
                    Descripcion = dstCmd.Rows(i).Item("cmd_Descripcion")

                    tmp_SysTimeOut = SysTimeOut
                    ' Comando(3) is the command type, the second character of cmd_Comando after
                    ' STX and "R". Door openings ("C") get at least 5 as timeout, and the old
                    ' value is put back after the send, whether it succeeded or not.
                    If Comando(3) = "C" And SysTimeOut < 5 Then SysTimeOut = 5   'Ampliar el Time Out para aperturas de puerta

                    If Comando(3) = "1" Then
                        ' A type "1" command is replaced by the literal "SINCRO" after the XOR was
                        ' added. The type checks below then test "SINCRO", whose fourth character
                        ' matches none of 5, 4, X, Y or T.
                        Comando = "SINCRO"
                        Descripcion = "Sincro [" & Format(Now, "ddd dd/MM/yyyy HH:mm") & "]"
                    End If

                    If RelAct.Modelo = "6" Then
                        ' The lengths match the 10- and 5-character cards that BajasVisitas stores
                        ' for model "6" and for other models.
                        ilong = 10
                    Else
                        ilong = 5
                    End If

                    ' For types 5 and 4, the card of ilong characters starting at position 5 is
                    ' added to the log text. Type 5 also adds the characters at indexes 9 and 10.
                    If Comando(3) = "5" Then Descripcion = Descripcion & ": " & Microsoft.VisualBasic.Mid(Comando, 5, ilong) & " (" & Comando(9) & ", " & Comando(10) & ")"
                    If Comando(3) = "4" Then Descripcion = Descripcion & ": " & Microsoft.VisualBasic.Mid(Comando, 5, ilong)
                    If Comando(3) = "X" Then Descripcion = Descripcion & ": " & Microsoft.VisualBasic.Mid(Comando, 5, 5)
                    If Comando(3) = "Y" Then Descripcion = Descripcion & ": " & Microsoft.VisualBasic.Mid(Comando, 5, 5)
                    If Comando(3) = "T" Then Descripcion = Descripcion & ": " & Microsoft.VisualBasic.Mid(Comando, 5, 5)

                    ' Trata de enviar varias veces
                    For v_Retrys = 0 To SysRetrys
                        If Not EnviarComando(Comando, Descripcion) = True Then
                        Else
                            Exit For
                        End If
                    Next

                    'Comprobamos que no se hayan superado los reintentos
                    If v_Retrys > SysRetrys Then
                        ErrTec(RelAct.Id, 0) = ErrTec(RelAct.Id, 0) + 1
                        EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0), ErrCod.Alerta)
                        LogArc("Envío de Comandos: Se supero la cantidad de reintentos! E.T.(SinCom)= " & ErrTec(RelAct.Id, 0))
                        If ErrTec(RelAct.Id, 0) = SysETSinCom Then
                            LogArc("*** ALERTA TÉCNICA: Sin Comunicación ***")
                            AlertaTecnica("Reloj: " & RelAct.Nro & " - " & RelAct.Descripcion, 0)
                        End If
                        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Procesar Comandos ", "Abortado", 0)
                        LogArc("Procesar Comandos: Abortado!")
                        ' The timeout is restored on this abort path too, so a longer timeout for
                        ' a door opening does not carry over.
                        SysTimeOut = tmp_SysTimeOut 'Restaurar el Time Out
                        Return False
                    End If

                    SysTimeOut = tmp_SysTimeOut 'Restaurar el Time Out

                    ' Borra el comando porque lo envió correctamente
                    If Trim(Respuesta) = "06" Then
                        SQLQuery = "DELETE FROM Comandos WHERE idComando = " & dstCmd.Rows(i).Item("idComando")
                        cmdGral = New OleDb.OleDbCommand(SQLQuery, cnnGral)
                        Try
                            cmdGral.ExecuteNonQuery()
                        Catch ex As Exception
                            EdtMon("Error borrando comando - Error: " & ex.Message, ErrCod.Alerta)
                            LogArc("Envío de Comandos: Enviando " & dstCmd.Rows(i).Item("cmd_Descripcion") & " | ASCII=" & Comando & " | HEX=" & StrToHex(Comando) & " | Resultado = Error Borrando comando de la BD - Error: " & ex.Message)
                            'Continuar procesando los comandos porque el último en realidad lo envió correctamente
                        End Try
                    Else
                        ' No envió correctamente => Error
                        EdtMon("Error: " & Respuesta, ErrCod.Alerta)
                        ' The row stays in Comandos, so it is sent again on the next call.
                        LogArc("Envío de Comandos: Enviando " & dstCmd.Rows(i).Item("cmd_Descripcion") & " | ASCII=" & Comando & " | HEX=" & StrToHex(Comando) & " | Resultado = Error: " & Respuesta)
                        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Procesar Comandos ", "Abortado", 0)
                        LogArc("Procesar Comandos: Abortado!")
                        Return False
                    End If

                End If

            Next i

            'Termino de enviar el lote de comandos con éxito!
            LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Procesar Comandos ", "Fin", 0)
            LogArc("Procesar Comandos: Fin")
            Return True
        End If

    End Function

    ''' <summary>
    ''' Returns True only when Enviar succeeds and the trimmed reply is "06". Enviar is passed 1 as
    ''' its second argument, and the reply is read back from Respuesta, which callers check after
    ''' the call.
    ''' </summary>
    Public Function EnviarComando(ByVal Comando As String, ByVal Descripcion As String) As Boolean

        LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "   " & Descripcion, "...", 0)
        ' Respuesta is cleared first so a reply from an earlier send cannot be mistaken for this
        ' one.
        Respuesta = ""

        Dim Auxcomando As String
        Auxcomando = Comando

        Dim LongRsp As Short = 1
        If Enviar(Auxcomando, LongRsp, Respuesta) = True Then

            If Trim(Respuesta) = "06" Then
                EdtMon("OK", ErrCod.Normal)
                LogArc("Envío de Comandos: Enviando " & Descripcion & " | ASCII=" & Comando & " | HEX=" & StrToHex(Comando) & " | Resultado = OK (" & Trim(Respuesta) & ")")
                Return True
            Else
                EdtMon("Error: " & Respuesta, ErrCod.Alerta)
                LogArc("Envío de Comandos: " & Descripcion & " | ASCII=" & Comando & " | HEX=" & StrToHex(Comando) & " | Resultado = Error: " & Respuesta)
                Return False
            End If

        Else
            ' When Enviar fails, the text shown is whatever Enviar left in Respuesta, possibly
            ' empty.
            EdtMon(Respuesta, ErrCod.Alerta)
            LogArc("Envío de Comandos: " & Descripcion & " | ASCII=" & Comando & " | HEX=" & StrToHex(Comando) & " | Resultado = Error: " & Respuesta)
            Return False
        End If

    End Function

    ''' <summary>
    ''' TipoCom 0 closes the serial port and 1 closes the TCP socket. Any other value closes
    ''' nothing, and True is returned in every case.
    ''' </summary>
    Public Function Desconectar() As Boolean

        Select Case RelAct.TipoCom
            Case CShort("0")
                'COM
                If SerialPort1.IsOpen Then
                    SerialPort1.Close()
                End If
                LogArc("Cerrando Puerto " & RelAct.PuertoCom & ": OK")
                LogDebug("Se cerró el puerto: " & RelAct.PuertoCom & ":" & RelAct.Velocidad)
            Case CShort("1")
                LogMon(RelAct.Descripcion, RegCom, RelAct.Nro, "Desconectando", "...", 0)

                Try
                    ' Reading the endpoints can throw, for example when the socket is no longer
                    ' connected. The inner Try then falls back to a plain message.
                    LogDebug("Desconectando de " & sckTCP.Client.RemoteEndPoint.ToString & " - Desde: " & sckTCP.Client.LocalEndPoint.ToString)
                Catch
                    LogDebug("Desconectando...")
                End Try

                Try
                    sckTCP.Close()
                    ' sckTCP is set to Nothing only when Close succeeds. The success message below
                    ' is logged either way.
                    sckTCP = Nothing
                Catch ex As Exception
                    LogDebug("Error al cerrar el socket: " & ex.Message)
                End Try

                EdtMon("OK", ErrCod.Normal)
                LogArc("Desconectando de " & RelAct.Ip & ":" & RelAct.PuertoTCP & ": OK")
                LogDebug("Desconectado de " & RelAct.Ip & ":" & RelAct.PuertoTCP)
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Closes only the TCP socket. It neither touches the serial port nor clears sckTCP, unlike
    ''' Desconectar.
    ''' </summary>
    Public Sub Abortar()
        'TCP/IP
        sckTCP.Close()
    End Sub

End Class
