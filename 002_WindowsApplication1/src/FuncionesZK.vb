' Runs maintenance on the time clocks checked in a ListView: clearing administrators, setting date
' and time, wiping stored people, fingerprints or punches, and restarting. It also holds helpers
' for error-code text and NUL-filled strings. Each operation walks the rows, loads the clock
' record for the row's text into the shared oRegistrador through General.fBuscarRegistrador, and
' picks an SDK by its Modelo string. It then connects, acts, reports by message box and
' disconnects before moving on. Models "1" and "2" use a zkemkeeper.CZKEM object created per call,
' while other models use frmRegistradores.abmSBXPC.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic


Module FuncionesZK

    ''' <summary>
    ''' Clears the administrator list on each checked clock, one connection at a time. Only models
    ''' "1" and "2" can reach ClearAdministrators; models "7", "8" and "A" get an explanatory
    ''' message instead.
    ''' </summary>
    Public Sub pBorrarAdministradores(lvRegistradores As ListView)
        Dim oZK As zkemkeeper.CZKEM = New zkemkeeper.CZKEM
        Dim n As Integer
        Dim bFaltaClave As Boolean
        Dim iMachNumber As Integer
        Dim iBaudRate As Integer
        Dim iTCP As Integer
        Dim iPort As Integer
        Dim iPassword As Integer
        Dim sIP As String
        Dim bConexion As Boolean

        Cursor.Current = Cursors.WaitCursor
        ' Starts True and is cleared by the first checked row, so the closing warning appears only
        ' when no row was checked.
        bFaltaClave = True
        For n = 0 To lvRegistradores.Items.Count - 1
            If lvRegistradores.Items(n).Checked Then
                bFaltaClave = False
                ' CLng needs numeric row text or it throws. oRegistrador is overwritten on every
                ' checked row, so after the loop it holds the last checked clock.
                oRegistrador = General.fBuscarRegistrador(CLng(lvRegistradores.Items(n).Text), oCNX)
                iMachNumber = oRegistrador.Numero
                iBaudRate = oRegistrador.Velocidad
                iTCP = oRegistrador.TCP
                ' The serial port number comes from the clock's serie field; it is only used for
                ' the COM connection.
                iPort = Funciones.fNumeroPuerto(oRegistrador.serie)
                iPassword = oRegistrador.Clave
                sIP = Trim(oRegistrador.IP)
                ' Reset per row so that a model matching neither branch below falls through as a
                ' failed connection and gets the "could not connect" message.
                bConexion = False
                If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then

                    ' The communication password must be set before connecting. TipoComunicacion 0
                    ' picks serial, 1 picks network, and any other value picks USB.
                    If oZK.SetCommPassword(iPassword) Then
                        If oRegistrador.TipoComunicacion = 0 Then
                            bConexion = oZK.Connect_Com(iPort, iMachNumber, iBaudRate)
                        ElseIf oRegistrador.TipoComunicacion = 1 Then
                            bConexion = oZK.Connect_Net(sIP, iTCP) 'IP, Port
                        Else
                            bConexion = oZK.Connect_USB(iMachNumber)
                        End If

                    Else
                        MsgBox("Problemas con clave de comunicacion del registrador " &
                                           oRegistrador.Descripcion, MsgBoxStyle.OkOnly, Nothing)
                        ' Jumps straight to the next row, so Disconnect below is not reached for
                        ' this clock.
                        GoTo siguiente
                    End If

                ElseIf oRegistrador.Modelo = "7" Or oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then
                    ' These models are skipped with an informational message, again bypassing the
                    ' Disconnect call.
                    MessageBox.Show("Los moodelos de reloj Cronos PC y Cronos FPC no adminten borrado de administradores. Cambie el privilegio de la/s persona/s administradora/s y subala al reloj.",
                                    "Borrado de administradores",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                    GoTo siguiente
                End If


                If bConexion = True Then
                    ' Success or failure is reported per clock and does not stop the loop over the
                    ' remaining rows.
                    If oZK.ClearAdministrators(iMachNumber) Then
                        MsgBox("Administradores borrados con exito del registrador " &
                        oRegistrador.Descripcion, MsgBoxStyle.OkOnly, Nothing)
                    Else
                        MsgBox("No se pudieron borrar los administradores del registrador " &
                        oRegistrador.Descripcion, MsgBoxStyle.OkOnly, Nothing)
                    End If


                Else
                    MsgBox("No se puedo establecer la conexion con el registrador " _
                                        & oRegistrador.Descripcion, MsgBoxStyle.OkOnly, Nothing)
                End If
                ' Runs for every row that gets this far, including failed connections and
                ' unrecognised models.
                oZK.Disconnect()
            End If
siguiente:
        Next n
        If bFaltaClave Then
            MsgBox("No selecciono ningun reloj para operar", MsgBoxStyle.Exclamation, _
                               "Borrado de administradores")
        End If
        ' Restores the cursor set at the start; an exception earlier in the loop would leave the
        ' wait cursor showing.
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets the date and time on each checked clock. Unlike the other routines, every model other
    ''' than "1" and "2" is sent to abmSBXPC, not just "7", "8" and "A".
    ''' </summary>
    Public Sub pActualizarFechaHora(lvRegistradores As ListView)

        Dim oZK As zkemkeeper.CZKEM = New zkemkeeper.CZKEM
        Dim n As Integer
        Dim iMachNumber As Integer
        Dim iBaudRate As Integer
        Dim iTCP As Integer
        Dim iPort As Integer
        Dim iPassword As Integer
        Dim bFaltaClave As Boolean
        Dim bConexion As Boolean

        Cursor.Current = Cursors.WaitCursor
        bFaltaClave = True
        For n = 0 To lvRegistradores.Items.Count - 1
            If lvRegistradores.Items(n).Checked Then
                bFaltaClave = False
                oRegistrador = General.fBuscarRegistrador(CLng(lvRegistradores.Items(n).Text), oCNX)
                iMachNumber = oRegistrador.Numero
                iBaudRate = oRegistrador.Velocidad
                iTCP = oRegistrador.TCP
                iPort = Funciones.fNumeroPuerto(oRegistrador.serie)
                iPassword = oRegistrador.Clave

                If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then
                    ' A failed password call skips the clock entirely, with no connection attempt
                    ' and no Disconnect.
                    If oZK.SetCommPassword(iPassword) Then
                        If oRegistrador.TipoComunicacion = 0 Then
                            bConexion = oZK.Connect_Com(iPort, iMachNumber, iBaudRate)
                        ElseIf oRegistrador.TipoComunicacion = 1 Then
                            ' The IP is passed untrimmed here, whereas pBorrarAdministradores
                            ' trims it.
                            bConexion = oZK.Connect_Net(oRegistrador.IP, iTCP) 'IP, Port
                        Else
                            bConexion = oZK.Connect_USB(iMachNumber)
                        End If
                    Else
                        MsgBox("Problemas con la clave de comunicaciondel registrador." _
                        & oRegistrador.Descripcion, vbExclamation, "Error de conexion")
                        GoTo siguiente
                    End If

                Else

                    ' These models always connect over TCP/IP with the stored address, port and
                    ' password, whatever TipoComunicacion says.
                    bConexion = frmRegistradores.abmSBXPC.ConnectTcpip(iMachNumber, oRegistrador.IP, iTCP, oRegistrador.Clave)
                End If

                If bConexion Then
                    If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then
                        If oZK.SetDeviceTime(iMachNumber) Then
                            MsgBox("Fecha y hora actualizada correctamente en el regsitrador " _
                                   & oRegistrador.Descripcion, vbInformation, "Operacion exitosa")
                        Else
                            MsgBox("No se pudo actualizar fecha y hora en el regsitrador " _
                            & oRegistrador.Descripcion, vbExclamation, "Error en la operacion")
                        End If
                        ' Each SDK is disconnected only after a successful connection; a failed
                        ' connection leaves nothing to close.
                        oZK.Disconnect()
                    Else
                        If frmRegistradores.abmSBXPC.SetDeviceTime(iMachNumber) Then
                            MsgBox("Fecha y hora actualizada correctamente en el regsitrador " _
                                   & oRegistrador.Descripcion, vbInformation, "Operacion exitosa")
                        Else
                            MsgBox("No se pudo actualizar fecha y hora en el regsitrador " _
                            & oRegistrador.Descripcion, vbExclamation, "Error en la operacion")
                        End If
                        frmRegistradores.abmSBXPC.Disconnect()

                    End If

                Else
                    MsgBox("No se pudo estableceer la conexion con el registrador " & oRegistrador.Descripcion _
                    , vbExclamation, "Error de conexion")
                End If
            End If
siguiente:
        Next n
        If bFaltaClave Then
            MsgBox("No selecciono ningun reloj para operar", vbExclamation, "Actualizacion Fecha y hora")
        End If
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Maps an SDK return code to a Spanish message, for example -4 gives "Espacio insuficiente".
    ''' Codes 4 and 101 share the same text, and any code not listed gives "Error desconocido".
    ''' </summary>
    Function fDescripcionErrorCode(iErrorCode As Long) As String
        Dim sError As String
        sError = ""
        'Retrieve the corresponding error information based on the error code returned
        Select Case iErrorCode
            Case -100
                sError = "El dato no es valido. OBS: Si esta subiendo huellas, puede ser una incompatibilidad entre algoritmos 9 y 10"
            Case -10
                sError = "La longitud del dato transmitido no es valida."
            Case -5 'dato ya existe
                sError = "El dato ya existe. OBS: Si esta subiendo huellas, posiblemente la huella ya se encuentre registrada."
            Case -4  'memoria llena
                sError = "Espacio insuficiente"
            Case -3 ' error tamaño
                sError = "Error de tamaño"
            Case -2 'Error de archivo
                sError = "Error de lectura/escritura de archivo"
            Case -1 'error de inicialización
                sError = "El SDK no esta inicializado y debe ser reconectado"
            Case 0 'error de datos nulos
                sError = "El dato no existe  o esta repetido. OBS: Si esta bajando huellas, la huella no esta almacenada. Si esta subiendo huellas, esta esta repetida."
            Case 1 'error
                sError = "Operacion incorrecta"
            Case 4
                sError = "Error de parametros"
            Case 101
                sError = "Error de parametros"
            Case Else
                sError = "Error desconocido"
        End Select
        fDescripcionErrorCode = sError
    End Function

    ''' <summary>
    ''' Runs the chosen clear and restart tasks on every checked clock and collects one summary text
    ''' for all of them. Returns True only if every requested step on every connected clock
    ''' succeeded. A clock that fails to connect shows a message but does not make the result False.
    ''' </summary>
    Public Function pOperarConDatosReloj(borrarInfo As Boolean, borrarHuellas As Boolean, borrarFichadas As Boolean,
                                         reiniciarRelooj As Boolean, lvRegistradores As ListView) As Boolean

        Dim oZK As zkemkeeper.CZKEM = New zkemkeeper.CZKEM
        Dim n As Integer
        Dim iPassword As Integer
        Dim bFaltaClave As Boolean
        Dim iMachNumber As Integer
        Dim iBaudRate As Integer
        Dim iTCP As Integer
        Dim iPort As Integer
        Dim bConexion As Boolean
        Dim AuxStr As String = ""
        Dim bResultadoOK As Boolean


        ' With no task chosen the function exits before assigning its result, so it returns the
        ' Boolean default, False.
        If borrarFichadas = False And
            borrarHuellas = False And
            borrarInfo = False And
            reiniciarRelooj = False Then

            MessageBox.Show("no selecciono ninguna tarea")
            Exit Function
        End If
        bResultadoOK = True
        bFaltaClave = True
        For n = 0 To lvRegistradores.Items.Count - 1
            If lvRegistradores.Items(n).Checked Then
                bFaltaClave = False
                oRegistrador = General.fBuscarRegistrador(CLng(lvRegistradores.Items(n).Text), oCNX)
                iMachNumber = oRegistrador.Numero
                iBaudRate = oRegistrador.Velocidad
                iTCP = oRegistrador.TCP
                iPort = Funciones.fNumeroPuerto(oRegistrador.serie)
                iPassword = oRegistrador.Clave

                ' A password failure only warns here; the connection is still attempted. This call
                ' is made for every model, including those that use abmSBXPC.
                If Not oZK.SetCommPassword(iPassword) Then
                    MsgBox("Error al establecer la clave de comunicacion al registrador " & _
                    oRegistrador.Descripcion)
                End If

                ' Reset per row so unrecognised models end up in the "could not connect" branch.
                bConexion = False

                If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then
                    If oRegistrador.TipoComunicacion = 0 Then
                        bConexion = oZK.Connect_Com(iPort, iMachNumber, iBaudRate)
                    ElseIf oRegistrador.TipoComunicacion = 1 Then
                        bConexion = oZK.Connect_Net(oRegistrador.IP, iTCP) 'IP, Port
                    Else
                        bConexion = oZK.Connect_USB(iMachNumber)
                    End If
                ElseIf oRegistrador.Modelo = "7" Or oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then
                    bConexion = frmRegistradores.abmSBXPC.ConnectTcpip(iMachNumber, oRegistrador.IP, iTCP, oRegistrador.Clave)

                End If

                If bConexion Then
                    ' The clock's heading is added as soon as it connects, before any task runs,
                    ' so a clock whose tasks all fail still appears in the summary with no OK
                    ' entries.
                    AuxStr = AuxStr & " Borrando datos del reloj  " & oRegistrador.Descripcion & ": "
                    If borrarInfo Then
                        If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then
                            ' Each requested task runs independently; a failure clears
                            ' bResultadoOK but the later tasks are still attempted on the same
                            ' clock.
                            If oZK.ClearData(oRegistrador.Numero, 5) Then
                                AuxStr = AuxStr & " = Personas OK."
                            Else
                                bResultadoOK = False
                            End If
                        ElseIf oRegistrador.Modelo = "7" Or oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then
                            If frmRegistradores.abmSBXPC.EmptyEnrollData(iMachNumber) Then
                                AuxStr = AuxStr & " = Personas ok."
                            Else
                                bResultadoOK = False
                            End If
                        End If
                    End If

                    If borrarHuellas Then
                        If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then
                            If oZK.ClearData(oRegistrador.Numero, 2) Then
                                AuxStr = AuxStr & " = Huellas OK."
                            Else
                                bResultadoOK = False
                            End If
                        ElseIf oRegistrador.Modelo = "7" Or oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then
                            ' Fingerprint clearing is unsupported on these models, so asking for
                            ' it always makes the overall result False.
                            AuxStr = AuxStr & " => no soporta este comando"
                            bResultadoOK = False
                        End If
                    End If

                    If borrarFichadas Then
                        If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then
                            If oZK.ClearData(oRegistrador.Numero, 1) Then
                                AuxStr = AuxStr & " Fichadas OK."
                            Else
                                bResultadoOK = False
                            End If
                            ' The operations-log clear is attempted alongside the punches, but its
                            ' failure does not affect bResultadoOK.
                            If oZK.ClearData(oRegistrador.Numero, 4) Then
                                AuxStr = AuxStr & " Reg de operaciones OK."
                            End If
                        ElseIf oRegistrador.Modelo = "7" Or oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then
                            If frmRegistradores.abmSBXPC.EmptyGeneralLogData(iMachNumber) Then
                                AuxStr = AuxStr & " = Fichads OK."
                            Else
                                bResultadoOK = False
                            End If
                        End If
                    End If

                    ' The restart comes after all clearing, so a restart does not interrupt a
                    ' clear still pending on the same clock.
                    If reiniciarRelooj Then
                        If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then
                            If oZK.RestartDevice(iMachNumber) Then
                                ' This appends, so the summary keeps all text built so far,
                                ' including the lines for clocks handled earlier in the loop.
                                AuxStr = AuxStr & " Reiniciando reloj " & oRegistrador.Descripcion & ": OK"
                            Else
                                bResultadoOK = False
                            End If

                        ElseIf oRegistrador.Modelo = "7" Or oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then
                            ' This also adds to the summary text.
                            AuxStr = AuxStr & " Reiniciando reloj " & oRegistrador.Descripcion & ": No soporta este comando"
                            bResultadoOK = False
                        End If
                    End If
                Else
                    MsgBox("No se pudo estableceer la conexion con el registrador " & oRegistrador.Descripcion _
                    , vbExclamation, "Error de conexion")
                End If

                ' Disconnect is called whether or not the connection succeeded. Any model other
                ' than "1" and "2", even an unrecognised one, is closed through abmSBXPC.
                If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then
                    oZK.Disconnect()
                Else
                    frmRegistradores.abmSBXPC.Disconnect()

                End If

            End If
        Next n

        If bFaltaClave Then
            MsgBox("No selecciono ningun reloj para operar", vbExclamation, "Operar con registrador")
        End If
        ' AuxStr stays empty unless some clock connected, so the summary box is skipped when every
        ' connection failed or no row was checked.
        If AuxStr.Length > 2 Then
            MessageBox.Show(AuxStr, "Operar con registrador",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information)

        End If

        ' Assigned only on this path; the early exit above never reaches it.
        pOperarConDatosReloj = bResultadoOK
    End Function
    ''' <summary>
    ''' Drops every NUL character, not only trailing padding, so "A", NUL, "B" becomes "AB". An
    ''' empty string returns empty.
    ''' </summary>
    Function fExtraerDatoPenZK(sDato As String) As String 'Cronos Pen
        Dim AuxStr As String
        Dim n As Integer
        AuxStr = ""
        For n = 0 To sDato.Length - 1
            ' Asc reads each character's code; only code 0 is removed, and all other characters
            ' are kept in order.
            If Asc(sDato(n)) <> 0 Then
                AuxStr = AuxStr & sDato(n)
            End If
        Next
        fExtraerDatoPenZK = AuxStr
    End Function
    ''' <summary>
    ''' Pads a value with NUL characters up to iLong. For example, "AB" with iLong 5 runs the loop
    ''' for n = 3 to 5 and returns "AB" plus three NULs. Text already at or over iLong is returned
    ''' unchanged, not cut.
    ''' </summary>
    Function fRellenarDatoPenZK(sDato As String, iLong As Integer) As String
        Dim n As Integer
        Dim AuxStr As String
        AuxStr = sDato
        ' The loop starts at one past the current length, so it runs exactly iLong minus Length
        ' times, or not at all.
        For n = sDato.Length + 1 To iLong
            AuxStr = AuxStr & Chr(0)
        Next

        fRellenarDatoPenZK = AuxStr
    End Function

End Module
