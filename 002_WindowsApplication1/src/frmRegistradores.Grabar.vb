' Saves the terminal being edited on the form, and keeps the list's check marks in step with menu
' commands. pGrabarRegistrador checks the controls in a fixed order and copies them into the
' shared oRegistrador object. It then inserts or updates that object through fAltaRegistrador or
' fModificarRegistrador and records before and after snapshots in a cAuditoria entry. Next it
' queues device commands in the comandos table over the shared oCNX connection and, for models "1"
' and "2", mirrors the terminal into a separate Att database. The Operacion flag on oRegistrador
' controls saving: a save in view mode is refused, and a save that reaches the end returns to view
' mode and reloads the list.
Imports System.Data.OleDb

Partial Public Class frmRegistradores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each validation failure shows a message, focuses the offending control and leaves without
    ''' changing oRegistrador. The store and command steps that follow only run once every check has
    ''' passed.
    ''' </summary>
    Private Sub pGrabarRegistrador()
        ' Graba los datos del Registrador
        Dim lngFilasAfectadas As Integer
        Dim oCommand As New OleDbCommand
        Dim oAuditoria As New cAuditoria
        Dim sMdTAnt As String = ""

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Registradores"
        ' The before snapshot is taken ahead of validation and before any form value is copied, so
        ' it reflects the stored state. Despues at 177 uses the same field layout, so the two
        ' strings line up for comparison.
        oAuditoria.Antes = ("Des: " & oRegistrador.Descripcion & ", Bor: " & oRegistrador.Borrar & ", Mod: " & oRegistrador.Modelo & ", Num: " & oRegistrador.Numero & ", Act: " & oRegistrador.Activo & ", Arch: " & oRegistrador.Archivo & ", Fec: " & oRegistrador.Fecha & ", TCom: " & oRegistrador.TipoComunicacion & ", IP: " & oRegistrador.IP & ", PRed: " & oRegistrador.TCP & ", COM: " & oRegistrador.serie & ", Vel: " & oRegistrador.Velocidad & ", Est: " & oRegistrador.Estado & ", Lec: " & oRegistrador.EsLector & ", Asist: " & oRegistrador.ControlAsistencia & ", TipAcc: " & oRegistrador.tipoAcceso & ", TpoAper: " & oRegistrador.tiempoApertura & ", modT: " & oRegistrador.modoTarjeta)
        ' Validaciones

        If oRegistrador.Operacion = tVIEW Then
            ' A record that is only being viewed cannot be saved. Cancel resets the flag to view
            ' mode, so this check is what blocks a save after a cancel.
            MessageBox.Show("Debe editar al registrador antes de grabar")
            Exit Sub
        End If

        If txtDescripcion.Text = "" Then
            MessageBox.Show("No puede dejar en blanco la descripcion.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescripcion.Select()
            Exit Sub
        Else
            ' The 30-character limit counts the untrimmed text, while the stored description is
            ' trimmed.
            If txtDescripcion.Text.Length > 30 Then
                MessageBox.Show("El campo descripcion acepta hasta 30 caracteres. Reingrese", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDescripcion.Select()
                txtDescripcion.SelectAll()
                Exit Sub
            End If
        End If

        If txtNumero.Text = "" Then
            MessageBox.Show("No puede dejar en blanco el numero de reloj.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNumero.Select()
            Exit Sub
        Else
            ' The limit applies to the trimmed text, so " 12 " passes with length 2.
            If Trim(txtNumero.Text).Length > 3 Then
                MessageBox.Show("El campo numer admite hasta 3 cifras. Reingrese", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtNumero.Select()
                txtNumero.SelectAll()
                Exit Sub
            End If
        End If

        If cbModelo.Text = "Elija" Then
            MessageBox.Show("Debe elegir el modelo de reloj.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cbModelo.Select()
            Exit Sub
        Else
            ' Only these ten model names are accepted. fTipoModelo at 128 turns the chosen name
            ' into the model code that the command steps below compare against.
            If cbModelo.Text <> "OPTUM" And cbModelo.Text <> "ZK - BW" And cbModelo.Text <> "ZK - TFT" And cbModelo.Text <> "Chekin II" _
            And cbModelo.Text <> "Chekin XXI" And cbModelo.Text <> "Chekin w34" And cbModelo.Text <> "Cronos FC" And cbModelo.Text <> "Cronos FP" _
            And cbModelo.Text <> "Cronos VL" And cbModelo.Text <> "ZK - IN01" Then
                MessageBox.Show("Modelo de registrador incorrecto. Verifique.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cbModelo.Select()
                Exit Sub
            End If
        End If

        If cbTipoComunicacion.Text = "Elija" Then
            MessageBox.Show("Debe elegir el tipo de comunicacion.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cbTipoComunicacion.Select()
            Exit Sub
        Else
            ' Only these three values pass, which guarantees that one branch of the mapping at 130
            ' sets TipoComunicacion.
            If cbTipoComunicacion.Text <> "Serie" And cbTipoComunicacion.Text <> "Ethernet" And cbTipoComunicacion.Text <> "USB" Then
                MessageBox.Show("Error en el tipo de comunicacion. Reingrese.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cbTipoComunicacion.Select()
                Exit Sub
            End If
        End If
        ' An IP address is required only when the communication type is Ethernet.
        If txtIP.Text = "" And cbTipoComunicacion.Text = "Ethernet" Then
            MessageBox.Show("Debe setear la direccion IP del reloj.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtIP.Select()
            Exit Sub
        End If
        ' A TCP port is likewise required only for Ethernet.
        If txtTCP.Text = "" And cbTipoComunicacion.Text = "Ethernet" Then
            MessageBox.Show("Debe setear el puerto TCP para la comunicacion del reloj.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtTCP.Select()
            Exit Sub
        End If
        ' This check runs for every communication type, so a serial or USB terminal still needs a
        ' numeric port. The CInt conversion at 143 relies on it.
        If Not IsNumeric(txtTCP.Text) Then
            MessageBox.Show("El campo Puerto TCP tiene un valor incorrecto.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtTCP.Select()
            txtTCP.SelectAll()
            Exit Sub
        End If

        ' This also catches an empty model text.
        If cbModelo.Text = "Elija" Or cbModelo.Text = "" Then
            MessageBox.Show("Debe elegir el modelo de reloj.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cbModelo.Select()
            Exit Sub
        End If


        ' A port and a speed, checked next, are required only for serial communication.
        If (cbSerie.Text = "Elija" Or cbSerie.Text = "") And cbTipoComunicacion.Text = "Serie" Then
            MessageBox.Show("Debe elegir el puerto serie del reloj.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cbSerie.Select()
            Exit Sub
        End If

        If (cbVelocidad.Text = "Elija" Or cbVelocidad.Text = "") And cbTipoComunicacion.Text = "Serie" Then
            MessageBox.Show("Debe elegir la velocidad serie del  reloj.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cbVelocidad.Select()
            Exit Sub
        End If

        ' Only these four models need a state, which fCodigoEstado later turns into the code
        ' tested when the state command is built.
        If (cbModelo.Text = "OPTUM" Or cbModelo.Text = "Chekin II" Or cbModelo.Text = "Chekin XXI" Or cbModelo.Text = "Chekin w34") _
            AndAlso (cbEstado.Text = "" Or cbEstado.Text = "Elija") Then
            MessageBox.Show("Debe elegir el estado del registrador.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cbEstado.Select()
            Exit Sub
        End If

        Dim sCmdAnterior As String
        Dim sCommand As String
        ' The stored number is kept before the form overwrites it. It is compared with the new
        ' number at 245 and used as the old address in the access-type command at 256.
        sCmdAnterior = Trim(oRegistrador.Numero)

        sMdTAnt = oRegistrador.tipoAcceso
        ' Mueve datos del formulario al item Registrador

        oRegistrador.Descripcion = Trim(txtDescripcion.Text)
        oRegistrador.Numero = Trim(txtNumero.Text)
        oRegistrador.Modelo = fTipoModelo(cbModelo.Text)
        oRegistrador.numeroSerie = txtSerie.Text
        ' Serie maps to 0, Ethernet to 1 and USB to 2. A serial terminal has its IP box cleared,
        ' so its stored IP is empty.
        If cbTipoComunicacion.Text = "Serie" Then
            oRegistrador.TipoComunicacion = 0
            txtIP.Text = ""
        Else
            If cbTipoComunicacion.Text = "Ethernet" Then
                oRegistrador.TipoComunicacion = 1
            Else
                If cbTipoComunicacion.Text = "USB" Then
                    oRegistrador.TipoComunicacion = 2
                End If
            End If
        End If
        oRegistrador.IP = Trim(txtIP.Text)
        ' This is safe only because of the IsNumeric check at 86, which blocks empty or
        ' non-numeric text.
        oRegistrador.TCP = CInt(txtTCP.Text)
        oRegistrador.serie = cbSerie.Text
        oRegistrador.Velocidad = Trim(cbVelocidad.Text)
        oRegistrador.Clave = Trim(txtClave.Text)
        oRegistrador.Archivo = txtArchivo.Text
        If chkActivo.Checked = True Then
            oRegistrador.Activo = True
        Else
            oRegistrador.Activo = False
        End If
        If oRegistrador.CambioClave = True Then oAuditoria.Despues = oAuditoria.Despues & "; Hubo cambio de clave"
        ' The station is looked up by its description, with single quotes doubled so the text
        ' stays inside the SQL literal.
        oRegistrador.Estacion = fBuscarID("select idestacion as id from estaciones where est_descripcion = '" & Replace(cbEstacion.Text, "'", "''") & "'", oCNX)

        oRegistrador.Estado = fCodigoEstado(cbEstado.Text)

        oRegistrador.EsLector = chkEsLector.Checked

        oRegistrador.ControlAsistencia = chkControlAsistencia.Checked

        ' The access type is "P" when the optPuerta option is chosen and "M" otherwise. It becomes
        ' the letter after the terminal number in the access command.
        If optPuerta.Checked = True Then
            oRegistrador.tipoAcceso = "P"

        Else
            oRegistrador.tipoAcceso = "M"
        End If
        oRegistrador.tiempoApertura = iiTiempoApertura.Value

        ' The card mode is stored as "5" when checked and "0" otherwise. Only "0" yields T0 at
        ' 280; any other value yields T1.
        If chkModoTarjeta.Checked = True Then
            oRegistrador.modoTarjeta = "5"
        Else
            oRegistrador.modoTarjeta = "0"
        End If


        ' The after snapshot is built once every form value has been copied, so it shows what is
        ' about to be stored.
        oAuditoria.Despues = "Des: " & oRegistrador.Descripcion & ", Bor: " & oRegistrador.Borrar & ", Mod: " & oRegistrador.Modelo & ", Num: " & oRegistrador.Numero & ", Act: " & oRegistrador.Activo & ", Arch: " & oRegistrador.Archivo & ", Fec: " & oRegistrador.Fecha & ", TCom: " & oRegistrador.TipoComunicacion & ", IP: " & oRegistrador.IP & ", PRed: " & oRegistrador.TCP & ", COM: " & oRegistrador.serie & ", Vel: " & oRegistrador.Velocidad & ", Est: " & oRegistrador.Estado & ", Lec: " & oRegistrador.EsLector & ", Asist: " & oRegistrador.ControlAsistencia & ", TipAcc: " & oRegistrador.tipoAcceso & ", TpoAper: " & oRegistrador.tiempoApertura & ", modT: " & oRegistrador.modoTarjeta


        ' For a new record there is no prior state, so Antes is blanked. A positive result from
        ' fAltaRegistrador is taken as the new record's ID and saved in IDRegistrador, which later
        ' keys the comandos rows.
        If oRegistrador.Operacion = tNEW Then
            oAuditoria.Operacion = "Alta"
            oAuditoria.Antes = ""
            lngFilasAfectadas = fAltaRegistrador(oCNX, oRegistrador)
            If lngFilasAfectadas > 0 Then
                oRegistrador.IDRegistrador = lngFilasAfectadas
                MessageBox.Show("Se ha realizado el alta del registrador correctamente.", "Alta exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
                pMostrarRegistrador()
            Else
                ' A duplicate description or IP exits before any audit, command or Att sync, so
                ' nothing else is written for a rejected insert.
                If lngFilasAfectadas = eDES Then
                    MessageBox.Show("No se puede realizar el alta por que la descripcion ya existe", "Descripcion duplicada", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtDescripcion.Select()
                    txtDescripcion.SelectAll()
                    Exit Sub
                Else
                    If lngFilasAfectadas = eIP Then
                        MessageBox.Show("No se puede realizar el alta por que la direccion IP ingresada ya existe", "Direccion IP duplicada", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtIP.Select()
                        txtIP.SelectAll()
                        Exit Sub
                    Else
                        If lngFilasAfectadas = eDESCONOCIDO Then
                            MessageBox.Show("Error desconocidio")
                        End If
                    End If
                End If
            End If
        Else
            ' For an edit, a result of 0 from fModificarRegistrador means success, unlike an
            ' insert, where success is any positive value.
            oAuditoria.Operacion = "Edicion"
            lngFilasAfectadas = fModificarRegistrador(oCNX, oRegistrador)
            If lngFilasAfectadas = 0 Then
                MessageBox.Show("Se han actualizado los datos del registrador", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' A duplicate description or IP exits here as well, leaving the command and sync
                ' steps unrun.
                If lngFilasAfectadas = eDES Then
                    MessageBox.Show("No se pueden actualizar los datos por que la descripcion ya existe", "Descripcion duplicada", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtDescripcion.Select()
                    txtDescripcion.SelectAll()
                    Exit Sub
                Else
                    If lngFilasAfectadas = eIP Then
                        MessageBox.Show("No se pueden actualizar los datos por que la direccion IP ingresada ya existe", "Direccion IP duplicada", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtIP.Select()
                        txtIP.SelectAll()
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' The shared connection is opened only if it is closed. An error while opening is caught
        ' with no action, so it would surface at the next ExecuteNonQuery.
        Try
            oCommand.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
        Catch ex As Exception

        End Try

        ' An audit row is written only when oRegistrador reports a change and the store result is
        ' not negative.
        If oRegistrador.Cambio And lngFilasAfectadas >= 0 Then fGrabarAuditoria(oAuditoria, oCNX, "pGrabarRegistrador")

        ' Cuando se graba un relok de acceso(tipo 5 o 6) debe especificarse si el acceso es por Puerta o por maquinas
        sCommand = ""
        ' The access-type command is queued only for model codes "5" and "6", and only when the
        ' access type changed.
        If (oRegistrador.Modelo = "5" Or oRegistrador.Modelo = "6") And oRegistrador.cambioTipoAcceso Then
            ' Runs only when the terminal number changed. It deletes this terminal's pending
            ' rows with this description, leaving other terminals' rows.
            If sCmdAnterior <> oRegistrador.Numero Then
                oCommand.CommandText = "DELETE FROM comandos WHERE cmd_descripcion = 'SETEO TIPO ACCESO' AND cmd_idreloj = ?"
                ' The DELETE is keyed by the terminal's ID, so only this terminal's pending
                ' access-type rows are removed.
                oCommand.Parameters.AddWithValue("@cmd_idreloj", oRegistrador.IDRegistrador)
                oCommand.ExecuteNonQuery()
            End If
            ' The terminal number is cut to its last character, so "12" becomes "2". This changes
            ' oRegistrador.Numero itself, so the state and card-mode commands built below in the
            ' same save use the single digit.
            If oRegistrador.Numero.Length > 1 Then
                oRegistrador.Numero = Mid(oRegistrador.Numero, oRegistrador.Numero.Length, 1)
            End If
            If sCmdAnterior.Length > 1 Then
                ' The old number is cut the same way, so the command addresses one digit on each
                ' side.
                sCmdAnterior = Mid(sCmdAnterior, sCmdAnterior.Length, 1)
            End If
            ' Old number "12", new number "15", type "P" and opening time 3 give "2" & "X" & "5" &
            ' "P" & Format(30, "000") = "2X5P030". The time is multiplied by 10 and padded to
            ' three digits.
            sCommand = sCmdAnterior & "X" & oRegistrador.Numero & oRegistrador.tipoAcceso & Format(oRegistrador.tiempoApertura * 10, "000")
            oCommand.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & oRegistrador.IDRegistrador & "," _
                & "?,'SETEO TIPO ACCESO')"
            ' The parameter left over from the DELETE must be cleared. OleDb matches "?"
            ' placeholders by position, so a stale value would be bound to cmd_comando.
            oCommand.Parameters.Clear()
            oCommand.Parameters.AddWithValue("@cmd_comando", sCommand)
            oCommand.ExecuteNonQuery()

        End If

        ' Para los Optum or Chekin II or III guardar el estado del registrador
        If oRegistrador.Modelo = "4" Or oRegistrador.Modelo = "5" Or oRegistrador.Modelo = "6" Then
            sCommand = oRegistrador.Numero
            If oRegistrador.Estado = "H" Then sCommand = sCommand & "3"
            If oRegistrador.Estado = "I" Then sCommand = sCommand & "6"
            If oRegistrador.Estado = "A" Then sCommand = sCommand & "R"
            oCommand.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & oRegistrador.IDRegistrador & "," _
                & "?,'Estado registrador')"
            oCommand.Parameters.Clear()
            oCommand.Parameters.AddWithValue("@cmd_comando", sCommand)
            oCommand.ExecuteNonQuery()
        End If

        ' Para el 6 o Cronos FP graba el modo de tarjeta Smart(0)-RF(1)
        If oRegistrador.Modelo = "6" Then
            ' Number "7" with card mode "0" gives "7T0"; any other mode gives "7T1".
            If oRegistrador.modoTarjeta = "0" Then
                sCommand = oRegistrador.Numero & "T0"
            Else
                sCommand = oRegistrador.Numero & "T1"
            End If
            oCommand.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & oRegistrador.IDRegistrador & "," _
                & "?,'Modo Tarjeta')"
            oCommand.Parameters.Clear()
            oCommand.Parameters.AddWithValue("@cmd_comando", sCommand)
            oCommand.ExecuteNonQuery()
        End If

        ' Se ingresa el relojo a la tabla machine del sistema de Att
        Try
            ' Only model codes "1" and "2" are mirrored, and only when the configuration enables
            ' Att sync. A separate Jet connection is opened on the configured database file.
            If (oRegistrador.Modelo = "2" Or oRegistrador.Modelo = "1") And (oSistemaCFG.SincronizarAtt) Then
                Dim oCNXAtt As New OleDbConnection
                Dim oCmdAtt As New OleDbCommand
                oCNXAtt.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oSistemaCFG.DirbaseDatosAtt & ";"
                oCNXAtt.Open()
                oCmdAtt.Connection = oCNXAtt
                ' The terminal is matched in Att by alias (its description). A negative result
                ' from fBuscarID leads to an insert, otherwise to an update of that machine.
                Dim idAtt As Long = fBuscarID("SELECT  id FROM machines WHERE machinealias = '" & Replace(oRegistrador.Descripcion, "'", "''") & "'", oCNXAtt)
                If idAtt < 0 Then
                    Try
                        ' The values are added in the same order as the "?" placeholders, because
                        ' OleDb binds by position and ignores the parameter names. Connection
                        ' type, serial port, host flag and the remaining settings are written as
                        ' fixed values.
                        oCmdAtt.CommandText = "INSERT INTO machines (MachineAlias, ConnectType, IP, SerialPort, Port, Baudrate, " _
                            & " MachineNumber, IsHost, Enabled, CommPassword, UILanguage, DateFormat, InOutRecordWarn, " _
                            & " Idle, Voice, managercount, usercount, fingercount, SecretCount, LockControl, Purpose)" _
                            & "  values (?,1,?,1,?,?," _
                            & "?,0,-1,?,-1,-1,-1,-1,-1,-1,-1,-1,-1,-1,1)"
                        oCmdAtt.Parameters.Clear()
                        oCmdAtt.Parameters.AddWithValue("@MachineAlias", oRegistrador.Descripcion)
                        oCmdAtt.Parameters.AddWithValue("@IP", oRegistrador.IP)
                        oCmdAtt.Parameters.AddWithValue("@Port", oRegistrador.TCP)
                        oCmdAtt.Parameters.AddWithValue("@Baudrate", oRegistrador.Velocidad)
                        oCmdAtt.Parameters.AddWithValue("@MachineNumber", oRegistrador.Numero)
                        oCmdAtt.Parameters.AddWithValue("@CommPassword", oRegistrador.Clave)
                        oCmdAtt.ExecuteNonQuery()
                    Catch ex As Exception
                        ' An insert failure is reported together with the SQL text, and the save
                        ' still goes on to reset the form.
                        MessageBox.Show("Error al insertar el registrador en ATT. Error: " & ex.Message & ". cmd= " & oCmdAtt.CommandText, "Rutina pGrabarRegistrador (sincronizando ATT)", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    Try
                        ' The row is matched by the id found at 302, which is concatenated into
                        ' the SQL. The six "?" values follow the same positional order as in the
                        ' insert.
                        oCmdAtt.CommandText = "UPDATE machines SET MachineAlias = ?, ConnectType = 1, IP = ?, SerialPort = 1, Port = " _
                                    & "?,Baudrate = ?, MachineNumber = ?,IsHost = 0, Enabled = -1, CommPassword = " _
                                    & "?, UILanguage = -1, DateFormat = -1, InOutRecordWarn = -1, Idle = -1, Voice =-1 , " _
                                     & " managercount  =-1, usercount = -1, fingercount =-1, SecretCount = -1, LockControl =-1, Purpose = 0 WHERE id = " & idAtt
                        oCmdAtt.Parameters.Clear()
                        oCmdAtt.Parameters.AddWithValue("@MachineAlias", oRegistrador.Descripcion)
                        oCmdAtt.Parameters.AddWithValue("@IP", oRegistrador.IP)
                        oCmdAtt.Parameters.AddWithValue("@Port", oRegistrador.TCP)
                        oCmdAtt.Parameters.AddWithValue("@Baudrate", oRegistrador.Velocidad)
                        oCmdAtt.Parameters.AddWithValue("@MachineNumber", oRegistrador.Numero)
                        oCmdAtt.Parameters.AddWithValue("@CommPassword", oRegistrador.Clave)
                        oCmdAtt.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show("Error al actualizar el registrador en ATT. Error: " & ex.Message & ". cmd= " & oCmdAtt.CommandText, "Rutina pGrabarRegistrador (sincronizando ATT)", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                oCNXAtt.Close()
            End If
        Catch ex As Exception
            ' The outer handler catches failures in opening the Att database or in the lookup, so
            ' the save still ends with the refresh below.
            MessageBox.Show("error general de la rutina. error: " & ex.Message)
        End Try

        ' The form returns to view mode so a second save is refused until the user edits again.
        ' The list is then reloaded from the registradores table, ordered by description, and the
        ' selection, details and controls are refreshed.
        oRegistrador.Operacion = tVIEW

        pCargarListaRegistradores("select * from registradores order by rel_descripcion", lvRegistradores)
        pSeleccionarRegistrador(False)
        pMostrarRegistrador()
        pInhabilitarControles()
        pHabilitarControles()

    End Sub

    ''' <summary>
    ''' The context-menu and toolbar entries just delegate, so new and edit behave the same from
    ''' either place.
    ''' </summary>
    Private Sub NuevoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNuevo.Click
        pNuevoRegistrador()
    End Sub

    Private Sub EditarToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEditar.Click
        pEditarRegistrador()
    End Sub

    Private Sub EditarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditar.Click
        pEditarRegistrador()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler checks every row of lvRegistradores, as ToolStripLabel4 does.
    ''' </summary>
    Private Sub NuevoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' This unchecks every row of lvRegistradores.
    ''' </summary>
    Private Sub EditarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditarToolStripMenuItem1.Click
        Dim i As Integer
        For i = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Cancel disables the controls and returns to view mode without saving, so the tVIEW check
    ''' refuses a later save.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pInhabilitarControles()
        oRegistrador.Operacion = tVIEW
    End Sub

    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.Click
        Dim i As Integer
        For i = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items(i).Checked = True
        Next
    End Sub

End Class
