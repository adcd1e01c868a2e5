' Tests the connection to the attendance device described on the form and reports what it finds.
' The value of oRegistrador.Modelo picks the library: a new CZKEM object for models "1" and "2",
' or the shared abmSBXPC object for "7", "8" and "A". On success the device's status and
' configuration rows are written into formResultado.lvResultado and that form is shown modally. On
' failure a message box shows the last error code. The remaining handlers pass button, menu and
' context-menu clicks on to pProbarConexion or to FuncionesZK routines, which receive
' lvRegistradores; the checkbox handler marks oRegistrador as changed.
Imports zkemkeeper

Partial Public Class frmRegistradores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the connection fields, sets the password, connects through the library that matches
    ''' oRegistrador.Modelo, queries the device and fills the result list. Every path out of the
    ''' normal flow, including the error handler, ends at SALIR, which restores the cursor and
    ''' Panel1.
    ''' </summary>
    Public Sub pProbarConexion()

        Dim i As Integer,
            idwErrorCode As Integer

        ' A new CZKEM instance is created on each call. It is used to connect only for models "1"
        ' and "2", but the password is set on it for every model.
        Dim axCZKEM1 As CZKEM = New CZKEM,
            axCZKEM1Numero As Integer,
            axCZKEM1Serie As Integer,
            axCZKEM1Velocidad As Integer,
            axCZKEM1TCP As Integer,
            axCZKEM1Conectado As Boolean,
            axCZKEM1Clave As Integer

        Dim lsProducto As String

        ' Panel1 stays disabled while the device is contacted, so the form's buttons cannot start
        ' a second operation; SALIR enables it again.
        Me.Panel1.Enabled = False
        Cursor.Current = Cursors.WaitCursor   'Cambio el mouse a circulito de progreso

        ' Any runtime error below jumps to ERRORR. That handler ends with Resume Next, so
        ' execution goes on at the statement after the one that failed instead of leaving the
        ' method. For example, non-numeric text in cbVelocidad makes CInt raise error 13, a
        ' message is shown, and the method then continues with the TCP port conversion.
        On Error GoTo ERRORR

        ' A blank or non-numeric device number falls back to 1. For example, "" gives 1 and "5"
        ' gives 5.
        If Not IsNumeric(txtNumero.Text) Then
            axCZKEM1Numero = 1
        Else
            axCZKEM1Numero = CInt(txtNumero.Text)
        End If

        ' All four values are converted before any connection attempt. The TCP port and password
        ' are needed only for some connection types, but they are still converted for every type.
        axCZKEM1Serie = fNumeroPuerto(cbSerie.Text)
        axCZKEM1Velocidad = CInt(cbVelocidad.Text)
        axCZKEM1TCP = CInt(txtTCP.Text)
        axCZKEM1Clave = CInt(txtClave.Text)

        ' The communication password is set on the CZKEM object before any Connect_ call. The
        ' abmSBXPC path receives the same value directly in ConnectTcpip.
        If Not axCZKEM1.SetCommPassword(axCZKEM1Clave) Then
            MsgBox("Error de datos, no se puede establecer la clave de comunicacion", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' Starting at False means a model code not listed below skips every connect call and goes
        ' to the failure branch.
        axCZKEM1Conectado = False
        ' realizamos una conexión diferente dependiendo del tipo de equipo

        If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then
            ' ZK7000 y ZK9000
            If oRegistrador.TipoComunicacion = 0 Then
                'serie
                axCZKEM1Conectado = axCZKEM1.Connect_Com(axCZKEM1Serie, axCZKEM1Numero, axCZKEM1Velocidad)
            ElseIf oRegistrador.TipoComunicacion = 1 Then
                'IP
                axCZKEM1Conectado = axCZKEM1.Connect_Net(Trim(Me.txtIP.Text), axCZKEM1TCP)
            Else
                'USB
                axCZKEM1Conectado = axCZKEM1.Connect_USB(axCZKEM1Numero)
            End If
        ElseIf oRegistrador.Modelo = "7" Or oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then
            'realizar coneccion con el nuevo equipo

            axCZKEM1Conectado = abmSBXPC.ConnectTcpip(axCZKEM1Numero, Trim(Me.txtIP.Text), CInt(txtTCP.Text), axCZKEM1Clave)

        End If

        ' lsProducto is used as the output buffer for each text query in the CZKEM branch, so each
        ' successful call overwrites the previous value.
        lsProducto = ""

        ' si hay conexión mostramos algunos datos en el form de resultados

        If axCZKEM1Conectado Then

            ' limpiamos el listview antes de comenzar
            formResultado.lvResultado.Items.Clear()

            ' These three header rows take list indices 0 to 2. The row colouring below skips them
            ' by testing i > 2.
            formResultado.lvResultado.Items.Add("CONEXION EXITOSA")
            formResultado.lvResultado.Items.Add("==================")
            formResultado.lvResultado.Items.Add("Estado del registrador:")

            '   pasamos los datos que nos dieron con la conexión

            If oRegistrador.Modelo = "2" Or oRegistrador.Modelo = "1" Then

                ' Every index from 1 to 22 is queried and the return value is ignored. Only the
                ' indices named in the Select add a row, and index 5 is matched by an empty Case,
                ' so it adds nothing.
                For i = 1 To 22

                    ' debido a un bug en la función getdevicestatus del control 
                    ' se saltea la opción 5 que provoca que componente se corte

                    axCZKEM1.GetDeviceStatus(axCZKEM1Numero, i, idwErrorCode)

                    Select Case i
                        Case 1
                            formResultado.lvResultado.Items.Add(" > Cant.Administradores: " & idwErrorCode)
                        Case 2
                            formResultado.lvResultado.Items.Add(" > Cantidad de Personas: " & idwErrorCode)
                        Case 3
                            formResultado.lvResultado.Items.Add(" > Cantidad de Huellas.: " & idwErrorCode)
                        Case 4
                            formResultado.lvResultado.Items.Add(" > Cantidad dePassWord.:" & idwErrorCode)
                        Case 5
                        Case 6
                            formResultado.lvResultado.Items.Add(" > Cantidad de registros: " & idwErrorCode)
                        Case 7
                            formResultado.lvResultado.Items.Add(" > Capacidad de huellas: " & idwErrorCode)
                        Case 8
                            formResultado.lvResultado.Items.Add(" > Capacidad de usuarios: " & idwErrorCode)
                        Case 9
                            formResultado.lvResultado.Items.Add(" > Capacidad de registros: " & idwErrorCode)
                        Case 21
                            formResultado.lvResultado.Items.Add(" > Cantidad de Rostros: " & idwErrorCode)
                        Case 22
                            formResultado.lvResultado.Items.Add(" > Capacidad de Rostros: " & idwErrorCode)
                    End Select
                Next

                ' When the product code can be read, the TFT check rewrites both cbModelo and
                ' oRegistrador.Modelo to match the device actually reached. For example, a device
                ' saved as "1" that reports TFT becomes "2", and its product text gets " (TFT)"
                ' added.
                If axCZKEM1.GetProductCode(axCZKEM1Numero, lsProducto) Then
                    If axCZKEM1.IsTFTMachine(axCZKEM1Numero) Then
                        cbModelo.Text = "ZK - TFT"
                        oRegistrador.Modelo = "2"
                        lsProducto = lsProducto & " (TFT)"
                    Else
                        cbModelo.Text = "ZK - BW"
                        oRegistrador.Modelo = "1"
                        lsProducto = lsProducto & " (B&W)"
                    End If

                    formResultado.lvResultado.Items.Add(" > Modelo: " & lsProducto)
                End If

                If axCZKEM1.GetSysOption(axCZKEM1Numero, "~ZKFPVersion", lsProducto) Then
                    formResultado.lvResultado.Items.Add(" > Algoritmo: " & lsProducto)
                End If

                ' A row is added only when GetDeviceInfo returns True and the index is named in
                ' the Select. For the flag indices 13, 14, 15 and 35, a value of 1 shows S and any
                ' other value shows N.
                For i = 1 To 35
                    If axCZKEM1.GetDeviceInfo(axCZKEM1Numero, i, idwErrorCode) Then

                        Select Case i
                            Case 13
                                If idwErrorCode = 1 Then
                                    formResultado.lvResultado.Items.Add(" > Red habilitada: S")
                                Else
                                    formResultado.lvResultado.Items.Add(" > Red habilitada: N")
                                End If
                            Case 14
                                If idwErrorCode = 1 Then
                                    formResultado.lvResultado.Items.Add(" > RS232 habilitado: S")
                                Else
                                    formResultado.lvResultado.Items.Add(" > RS232 habilitado: N")
                                End If
                            Case 15
                                If idwErrorCode = 1 Then
                                    formResultado.lvResultado.Items.Add(" > RS485 habilitado: S")
                                Else
                                    formResultado.lvResultado.Items.Add(" > RS485 habilitado: N")
                                End If
                            Case 23
                                formResultado.lvResultado.Items.Add(" > Sensibilidad 1-N: " & idwErrorCode)
                            Case 25
                                formResultado.lvResultado.Items.Add(" > Sensibilidad 1-1: " & idwErrorCode)
                            Case 35
                                If idwErrorCode = 1 Then
                                    formResultado.lvResultado.Items.Add(" > Contro 1-1 Activo: S")
                                Else
                                    formResultado.lvResultado.Items.Add(" > Contro 1-1 Activo: N")
                                End If
                        End Select

                    End If
                Next

                If axCZKEM1.GetSerialNumber(axCZKEM1Numero, lsProducto) Then
                    formResultado.lvResultado.Items.Add(" > Numero de serie: " & lsProducto)
                End If

                If axCZKEM1.GetFirmwareVersion(axCZKEM1Numero, lsProducto) Then
                    formResultado.lvResultado.Items.Add(" > Version de firmware: " & lsProducto)
                End If

                If axCZKEM1.GetSDKVersion(lsProducto) Then
                    formResultado.lvResultado.Items.Add(" > Version SDK: " & lsProducto)
                End If

                If axCZKEM1.GetDeviceMAC(axCZKEM1Numero, lsProducto) Then
                    formResultado.lvResultado.Items.Add(" > Numero MAC: " & lsProducto)
                End If

                ' This branch has its own disconnect because the two libraries keep separate
                ' connections.
                axCZKEM1.Disconnect()

            ElseIf oRegistrador.Modelo = "7" Or oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then

                ' lsAUX holds the text shown for each coded setting, and its value is kept from
                ' one case to the next.
                Dim lsAUX As String = ""

                For i = 1 To 40

                    If (abmSBXPC.GetDeviceInfo(axCZKEM1Numero, i, idwErrorCode)) Then
                        Select Case i
                            Case 1
                                formResultado.lvResultado.Items.Add(" > Capacidad de administradores: " & idwErrorCode)
                            ' lsAUX first takes the raw number, so a language code with no mapping
                            ' is shown as that number. For example, 5 shows "Lenguaje: 5".
                            Case 3
                                ' diioma
                                ' chino o ingles
                                lsAUX = idwErrorCode
                                If idwErrorCode = 0 Then lsAUX = "Ingles"
                                If idwErrorCode = 1 Then lsAUX = "Chino simplificado"
                                If idwErrorCode = 2 Then lsAUX = "Chino tradicinal"
                                If idwErrorCode = 9 Then lsAUX = "Español"
                                formResultado.lvResultado.Items.Add(" > Lenguaje: " & lsAUX)

                            Case 4
                                ' The value read for index 4 is formatted by fHoraIntStr before it
                                ' is shown.
                                formResultado.lvResultado.Items.Add(" > Hora de apagdo: " & fHoraIntStr(idwErrorCode))
                            Case 5
                                formResultado.lvResultado.Items.Add(" > Tiempo de apertura (seg): " & idwErrorCode)
                            Case 6
                                formResultado.lvResultado.Items.Add(" > Advertencia espacio de registraciones : " & idwErrorCode)
                            Case 7
                                formResultado.lvResultado.Items.Add(" > Advertencia espacion de log admin.: " & idwErrorCode)
                            Case 9
                                ' Serial speed codes 3 to 7 map to baud-rate text. For example, a
                                ' code of 6 shows "57.600".
                                If idwErrorCode = 3 Then lsAUX = "9.600"
                                If idwErrorCode = 4 Then lsAUX = "19.200"
                                If idwErrorCode = 5 Then lsAUX = "38.400"
                                If idwErrorCode = 6 Then lsAUX = "57.600"
                                If idwErrorCode = 7 Then lsAUX = "115.200"
                                formResultado.lvResultado.Items.Add(" > Velocidad puerto serie: " & lsAUX)
                            Case 10
                                If idwErrorCode = 0 Then lsAUX = "sin control"
                                If idwErrorCode = 1 Then lsAUX = "par"
                                If idwErrorCode = 2 Then lsAUX = "impar"
                                formResultado.lvResultado.Items.Add(" > Control de paridad pueto serie: " & lsAUX)
                            Case 11
                                If idwErrorCode = 0 Then lsAUX = "1"
                                If idwErrorCode = 1 Then lsAUX = "2"
                                formResultado.lvResultado.Items.Add(" > Bit de parada: " & lsAUX)
                            Case 12
                                If idwErrorCode = 0 Then lsAUX = "/"
                                If idwErrorCode = 1 Then lsAUX = "-"
                                formResultado.lvResultado.Items.Add(" > Separador de fecha: " & lsAUX)
                            Case 13
                                If idwErrorCode = 0 Then lsAUX = "FP o Tarjeta o Clave"
                                If idwErrorCode = 1 Then lsAUX = "FP y Tarjeta"
                                If idwErrorCode = 2 Then lsAUX = "FP y Clave"
                                If idwErrorCode = 3 Then lsAUX = "Tarjeta y Clave"
                                If idwErrorCode = 4 Then lsAUX = "FP y Tarjeta y Clave"
                                formResultado.lvResultado.Items.Add(" > Modo de identificacion: " & lsAUX)
                            Case 14
                                If idwErrorCode = 0 Then lsAUX = "Cerrada"
                                If idwErrorCode = 1 Then lsAUX = "Abierta"
                                If idwErrorCode = 2 Then lsAUX = "Automatico"
                                formResultado.lvResultado.Items.Add(" > Operacion de cerradura: " & lsAUX)
                            Case 15
                                If idwErrorCode = 0 Then lsAUX = "Sin sensor"
                                If idwErrorCode = 1 Then lsAUX = "Siempre abierto"
                                If idwErrorCode = 2 Then lsAUX = "Siempre carrado"
                                formResultado.lvResultado.Items.Add(" > Tipo de sensor de puerta: " & lsAUX)
                            Case 16
                                formResultado.lvResultado.Items.Add(" > Tiempo de apertura de puerta (min): " & idwErrorCode)
                            Case 17
                                If idwErrorCode = 0 Then lsAUX = "Desactivado"
                                If idwErrorCode = 1 Then lsAUX = "Activo"
                                formResultado.lvResultado.Items.Add(" > Anti-passback: " & lsAUX)
                            Case 19
                                formResultado.lvResultado.Items.Add(" > Desplazamiento de luz de dia: " & idwErrorCode)
                            Case 23
                                If idwErrorCode = 0 Then lsAUX = "No"
                                If idwErrorCode = 1 Then lsAUX = "Foto enrolada"
                                If idwErrorCode = 2 Then lsAUX = "Foto tiempo real  ."
                                formResultado.lvResultado.Items.Add(" > Mostrar camara en tiempo real: " & lsAUX)
                        End Select
                    End If
                Next


                ' Indices 1 to 32 are requested, but only 1 to 7 add rows, and only when
                ' GetDeviceStatus returns True.
                For i = 1 To 32

                    If abmSBXPC.GetDeviceStatus(axCZKEM1Numero, i, idwErrorCode) Then

                        Select Case i
                            Case 1
                                formResultado.lvResultado.Items.Add(" > Administradores enrolados: " & idwErrorCode)
                            Case 2
                                formResultado.lvResultado.Items.Add(" > Personas enroladas: " & idwErrorCode)
                            Case 3
                                formResultado.lvResultado.Items.Add(" > Huellas enroladas: " & idwErrorCode)
                            Case 4
                                formResultado.lvResultado.Items.Add(" > Claves enroladas: " & idwErrorCode)
                            Case 5
                                formResultado.lvResultado.Items.Add(" > Cantidad logs administrativos: " & idwErrorCode)
                            Case 6
                                formResultado.lvResultado.Items.Add(" > Cantidad de registraciones: " & idwErrorCode)
                            Case 7
                                formResultado.lvResultado.Items.Add(" > Cantidad de tarjetas enroladas: " & idwErrorCode)
                        End Select

                    End If
                Next

                ' The return values of these two calls are not checked, so both rows are always
                ' added with whatever lsAUX holds after each call.
                abmSBXPC.GetSerialNumber(axCZKEM1Numero, lsAUX)
                formResultado.lvResultado.Items.Add(" > Numero de serie: " & lsAUX)

                abmSBXPC.GetProductCode(axCZKEM1Numero, lsAUX)
                formResultado.lvResultado.Items.Add(" > Codigo de producto: " & lsAUX)

                ' This path disconnects through abmSBXPC because that object made the connection.
                abmSBXPC.Disconnect()

            End If

            ' pintamos la alternancia de colores 
            For i = 0 To formResultado.lvResultado.Items.Count - 1
                ' Rows get a light grey background when fEsImpar accepts their index and the index
                ' is past the three header rows.
                If fEsImpar(i) And i > 2 Then
                    formResultado.lvResultado.Items(i).BackColor = System.Drawing.Color.LightGray
                End If
            Next i

            ' ShowDialog blocks until the result form is closed. The panel and cursor are restored
            ' only afterwards, at SALIR.
            formResultado.ShowDialog()

        Else


            ' The error code is read from the library whose connect call was attempted. Any model
            ' other than "1" or "2" asks abmSBXPC, including unknown models that attempted no
            ' connection.
            If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then
                axCZKEM1.GetLastError(idwErrorCode)
            Else
                abmSBXPC.GetLastError(idwErrorCode)
            End If

            ' The text shown pairs the numeric code with the description from
            ' fDescripcionErrorCode, so the user sees both.
            MessageBox.Show("No se pudo establecer la comunicacion. Codigo: " & idwErrorCode & " - " & fDescripcionErrorCode(idwErrorCode), "Verfique los datos y vuelva a intentar.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

        ' Jumping over ERRORR keeps the normal flow from running the error handler.
        GoTo SALIR

ERRORR:

        ' In VB, error 13 is a type mismatch. Here it leads to a disconnect and a general
        ' configuration message; any other error shows its own number and description.
        If Err.Number = 13 Then

            ' si bien se cerro, no fue correctamente cerrada, debido
            ' a que no existe ese puerto serie

            axCZKEM1.Disconnect()

            MsgBox("hay algun error de configuracion o el registrador no responde. Verifique y vuelvaa intentar.")

        Else
            MsgBox(Err.Number & " " & Err.Description)
        End If

        ' Execution goes back to the statement after the one that failed, so the rest of the
        ' method still runs and eventually reaches SALIR.
        Resume Next

' Cleanup shared by the success, failure and error paths: the cursor is reset, focus returns to
' the device list and Panel1 is enabled again.
SALIR:
        Cursor.Current = Cursors.Default   'Dejo el mouse como estaba antes
        Me.lvRegistradores.Select()
        Me.Panel1.Enabled = True

    End Sub

    ''' <summary>
    ''' Panel1 is disabled only while the synchronous FuncionesZK call runs, so no other button can
    ''' be pressed until it returns.
    ''' </summary>
    Private Sub btnAdministradores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdministradores.Click

        Me.Panel1.Enabled = False
        FuncionesZK.pBorrarAdministradores(Me.lvRegistradores)
        Me.Panel1.Enabled = True

    End Sub

    Private Sub btnFechaHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaHora.Click

        Me.Panel1.Enabled = False

        FuncionesZK.pActualizarFechaHora(Me.lvRegistradores)

        Me.Panel1.Enabled = True

    End Sub

    ''' <summary>
    ''' The context-menu and tool-strip handlers call the same routines as the buttons, but they do
    ''' not disable Panel1.
    ''' </summary>
    Private Sub cmFechaHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmFechaHora.Click
        FuncionesZK.pActualizarFechaHora(Me.lvRegistradores)
    End Sub

    Private Sub tsmConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmConexion.Click
        pProbarConexion()
    End Sub

    Private Sub tsmAdministradores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAdministradores.Click
        FuncionesZK.pBorrarAdministradores(Me.lvRegistradores)
    End Sub

    Private Sub tsmFechaHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmFechaHora.Click
        FuncionesZK.pActualizarFechaHora(Me.lvRegistradores)
    End Sub

    Private Sub cmAdministradores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAdministradores.Click
        FuncionesZK.pBorrarAdministradores(Me.lvRegistradores)
    End Sub


    Private Sub cmProbarConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmProbarConexion.Click
        pProbarConexion()
    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Any change marks oRegistrador as modified. Attendance control and reader mode exclude each
    ''' other: checking this box clears and locks chkEsLector. Unchecking it unlocks chkEsLector but
    ''' leaves it cleared.
    ''' </summary>
    Private Sub chkControlAsistencia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkControlAsistencia.CheckedChanged
        oRegistrador.Cambio = True

        If Me.chkControlAsistencia.Checked = True Then
            Me.chkEsLector.Checked = False
            Me.chkEsLector.Enabled = False
        Else
            Me.chkEsLector.Enabled = True
        End If

    End Sub
End Class
