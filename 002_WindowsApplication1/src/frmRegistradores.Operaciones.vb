' Synchronizes clocks of models 1 and 2 from the registradores table into the machines table of a
' separate Jet database, and runs bulk operations from the extra-operations panel on the clocks
' checked in lvRegistradores. The sync opens its own connection to the file named by
' oSistemaCFG.DirbaseDatosAtt, while everything else uses the shared oCNX, which is opened on
' demand and left open. The bulk operation updates state, writes one audit entry per clock and
' queues commands for models 4 to 6, then hands data clearing or restart to pOperarConDatosReloj.
' The editing handlers only raise flags on the shared oRegistrador.
Imports System.Data.OleDb
Imports ADODB.Connection
Imports ADODB.Recordset
Imports DevComponents.Editors

Partial Public Class frmRegistradores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads each source clock, looks it up in machines by alias through fBuscarID and inserts it
    ''' when the returned ID is negative, otherwise updates that row. Insert and update failures are
    ''' reported per clock and the loop goes on. The closing count message sits after the Try, so it
    ''' also appears after a general error, showing the partial counts.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim oCnxAtt As New OleDbConnection
        Dim oCmdAtt As New OleDbCommand
        Dim ID As Long
        Dim oCmdXXI As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim Registrador As New cRegistrador ' te recorre uno a uno los relojes existentes en la tabla registradores de CronosXXI
        Dim contI As Integer = 0
        Dim contC As Integer = 0

        Try
            'conecto con ATT
            oCnxAtt.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oSistemaCFG.DirbaseDatosAtt & ";"
            oCnxAtt.Open()

            oCmdAtt.Connection = oCnxAtt
            oCmdXXI.Connection = oCNX

            ' Answering Yes empties machines first, so the alias lookups below find no rows and
            ' every clock takes the insert path.
            If MessageBox.Show("Desea sincronizar limpiando la tabla de registradores de ATT? (Elija si para el caso que quiera asegurarse de no dejar informacion basura en ATT)", "Confirme", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = MsgBoxResult.Yes Then
                oCmdAtt.CommandText = "DELETE FROM machines"
                oCmdAtt.ExecuteNonQuery()
            End If


            oCmdXXI.Connection = oCNX
            ' The shared connection is opened only when closed and is not closed here, because the
            ' rest of the form keeps using it.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            oCmdXXI.CommandText = "SELECT rel_descripcion, rel_tipo_comunicacion, rel_ip, rel_serie, rel_tcp, rel_velocidad , rel_numero, rel_clave FROM registradores WHERE rel_modelo = '2' or rel_modelo = '1' ORDER BY rel_descripcion"
            dr = oCmdXXI.ExecuteReader()

            Do While dr.Read()
                ID = -1
                ' A fresh object per row keeps values from the previous clock from leaking into
                ' fields whose columns are NULL in this row.
                Registrador = New cRegistrador

                If Not IsDBNull(dr("rel_descripcion")) Then Registrador.Descripcion = dr("rel_descripcion")
                ' Connection type and serial port are written as the fixed value 1 whatever the
                ' source row holds.
                Registrador.TipoComunicacion = 1
                If Not IsDBNull(dr("rel_ip")) Then Registrador.IP = dr("rel_ip")
                Registrador.serie = "1"
                If Not IsDBNull(dr("rel_tcp")) Then Registrador.TCP = dr("rel_tcp")
                If Not IsDBNull(dr("rel_velocidad")) Then Registrador.Velocidad = dr("rel_velocidad")
                If Not IsDBNull(dr("rel_numero")) Then Registrador.Numero = dr("rel_numero")
                If Not IsDBNull(dr("rel_clave")) Then Registrador.Clave = dr("rel_clave")

                ' The alias is the only match key, with quotes doubled: a description O'Neil
                ' becomes 'O''Neil'. Two clocks sharing a description resolve to the same machine
                ' row, so the second updates what the first wrote.
                ID = fBuscarID("SELECT  id FROM machines WHERE machinealias = '" & Replace(Registrador.Descripcion, "'", "''") & "'", oCnxAtt)

                If ID < 0 Then
                    Try
                        ' TCP, Velocidad and Numero go in unquoted as numbers. The many -1 values
                        ' are Jet's boolean True. The insert writes Purpose 1, whereas the update
                        ' below writes 0.
                        oCmdAtt.CommandText = "INSERT INTO machines (MachineAlias, ConnectType, IP, SerialPort, Port, Baudrate, " & _
                         " MachineNumber, IsHost, Enabled, CommPassword, UILanguage, DateFormat, InOutRecordWarn, " & _
                         " Idle, Voice, managercount, usercount, fingercount, SecretCount, LockControl, Purpose) " & _
                         " values ('" & Replace(Registrador.Descripcion, "'", "''") & "',1,'" & Replace(Registrador.IP, "'", "''") & "',1," & Registrador.TCP & "," & Registrador.Velocidad & "," & Registrador.Numero & ",0,-1,'" & Replace(Registrador.Clave, "'", "''") & "',-1,-1,-1,-1,-1,-1,-1,-1,-1,-1,1)"
                        oCmdAtt.ExecuteNonQuery()
                        ' Counted only after the insert succeeded, so the final message reports
                        ' real inserts.
                        contI = contI + 1
                    Catch ex As Exception
                        MessageBox.Show("Error al insertar el registrador en ATT. Error: " & ex.Message & ". cmd= " & oCmdAtt.CommandText, "Rutina pSincronizarATT", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else ' existe el registrador. actualizo
                    Try
                        ' Rewrites every column, the alias included, on the row whose id was
                        ' found.
                        oCmdAtt.CommandText = "UPDATE machines SET MachineAlias = '" & Replace(Registrador.Descripcion, "'", "''") & "', ConnectType = 1, " & _
                        "IP = '" & Replace(Registrador.IP, "'", "''") & "', SerialPort = 1, Port = " & Registrador.TCP & ",Baudrate = " & Registrador.Velocidad & ", MachineNumber = " & Registrador.Numero & "," & _
                            "IsHost = 0, Enabled = -1, CommPassword = '" & Replace(Registrador.Clave, "'", "''") & "', UILanguage = -1, DateFormat = -1, InOutRecordWarn = -1, Idle = -1, Voice =-1 , managercount  =-1, usercount = -1, fingercount =-1, SecretCount = -1, LockControl =-1, Purpose = 0 WHERE id = " & ID
                        oCmdAtt.ExecuteNonQuery()
                        contC = contC + 1
                    Catch ex As Exception
                        MessageBox.Show("Error al actualizar el registrador en ATT. Error: " & ex.Message & ". cmd= " & oCmdAtt.CommandText, "Rutina pSincronizar ATT", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                End If
            Loop
            dr.Close()
            oCnxAtt.Close()
        Catch ex As Exception
            MessageBox.Show("error general de la rutina. error: " & ex.Message & ". cmdXXI: " & oCmdXXI.CommandText & ". cmdATT: " & oCmdAtt.CommandText)
        Finally
            ' The reader is closed only if it is still open. Closing the ATT connection again
            ' after the normal path is harmless for OleDbConnection.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            oCnxAtt.Close()
        End Try
        MessageBox.Show("Se han insertado " & contI & " registradores. Se han actualizado " & contC & " registradores.", "Fin de la sincronizacion ATT", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
    ''' <summary>
    ''' One handler serves both combos. Setting Cambio marks the shared record as edited.
    ''' </summary>
    Private Sub cbEstado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEstado.SelectedIndexChanged, ComboBoxEx8.SelectedIndexChanged
        oRegistrador.Cambio = True
    End Sub

    Private Sub cbEstacion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEstacion.SelectedIndexChanged, ComboBoxEx7.SelectedIndexChanged
        oRegistrador.Cambio = True
    End Sub

    ''' <summary>
    ''' A change in opening time also counts as an access-type change, hence the second flag.
    ''' </summary>
    Private Sub iiTiempoApertura_ValueChanged(sender As Object, e As System.EventArgs) Handles iiTiempoApertura.ValueChanged, IntegerInput2.ValueChanged
        oRegistrador.Cambio = True
        oRegistrador.cambioTipoAcceso = True
    End Sub

    ''' <summary>
    ''' Turnstile mode has no opening time, so the input is disabled. It is re-enabled only by the
    ''' door option's handler when that option becomes checked.
    ''' </summary>
    Private Sub optMolinete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMolinete.CheckedChanged
        oRegistrador.Cambio = True
        oRegistrador.cambioTipoAcceso = True
        If optMolinete.Checked = True Then iiTiempoApertura.Enabled = False
    End Sub

    ''' <summary>
    ''' Door mode needs the opening time, so the input is enabled again.
    ''' </summary>
    Private Sub optPuerta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPuerta.CheckedChanged
        oRegistrador.Cambio = True
        oRegistrador.cambioTipoAcceso = True
        If optPuerta.Checked = True Then iiTiempoApertura.Enabled = True
    End Sub

    Private Sub chkEsLector_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEsLector.CheckedChanged
        oRegistrador.Cambio = True
    End Sub
    Private Sub btnMasOperaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMasOperaciones.Click
        PanelMasOperaciones.Visible = True
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        PanelMasOperaciones.Visible = False
    End Sub

    ''' <summary>
    ''' Runs in two stages. First the selected state option is applied to each checked clock, with
    ''' an audit entry and, for models 4 to 6, a queued command. Then any chosen data operation is
    ''' run over the list, and a single audit entry is written if it succeeded.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim oCmd As New OleDbCommand
        Dim i As Integer
        Dim contOpera As Integer
        Dim Auditoria As New cAuditoria
        Dim cadena As String
        Cursor.Current = Cursors.WaitCursor

        Dim trueSQL As String
        Dim falseSQL As String
        Dim masoperaciones As String
        masoperaciones = ""
        trueSQL = "true"
        falseSQL = "false"
        ' The boolean literal depends on the backend: SQL-Server receives the quoted text 'true'
        ' and 'false', other backends the bare keywords.
        If oSistemaCFG.tipoBD = "SQL-Server" Then
            trueSQL = "'true'"
            falseSQL = "'false'"
        End If
        cadena = ""
        ' When several options are checked, the last assignment wins. With none, cadena stays
        ' empty and the Length > 1 test skips the whole state stage.
        If opcActivar.Checked Then cadena = "Activar"
        If opcDesactivar.Checked Then cadena = "Desactivar"
        If opcHabilitar.Checked Then cadena = "Habilitar"
        If opcAccesos.Checked Then cadena = "Por accesos"

        ' One audit object is reused for every clock, and only Antes and Despues are overwritten
        ' per clock.
        Auditoria.Usuario = oUsuarioLogueado.id
        Auditoria.Fecha = Now
        Auditoria.Funcion = "Registradores"
        Auditoria.Operacion = cadena

        Try
            oCmd.Connection = oCNX
            ' A failure here aborts before any clock is touched.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
        Catch ex As OleDbException
            MessageBox.Show("Problemas con la conexion de datos.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
        contOpera = 0
        ' hago un repaso de relojes, si uno coincide me fijo si cambio el estado
        If lvRegistradores.CheckedItems.Count > 0 And cadena.Length > 1 Then
            For i = 0 To lvRegistradores.CheckedItems.Count - 1
                ' These assignments are replaced right away by fBuscarRegistrador's result, which
                ' also becomes the form's shared oRegistrador.
                oRegistrador.IDRegistrador = lvRegistradores.CheckedItems(i).Text
                oRegistrador.Descripcion = lvRegistradores.CheckedItems(i).SubItems(1).Text

                oRegistrador = fBuscarRegistrador(oRegistrador.IDRegistrador, oCNX)
                ' Captured before the update so the audit shows the old description, active flag
                ' and state.
                Auditoria.Antes = "Des: " & oRegistrador.Descripcion & ", Act: " & oRegistrador.Activo & ", Est: " & oRegistrador.Estado

                Try
                    Select Case cadena
                        Case "Activar"
                            oCmd.CommandText = "UPDATE registradores SET rel_activo = " & trueSQL & " where idReloj = " & oRegistrador.IDRegistrador
                            oRegistrador.Activo = True
                        Case "Desactivar"
                            oCmd.CommandText = "UPDATE registradores SET rel_activo = " & falseSQL & " where idReloj = " & oRegistrador.IDRegistrador
                            oRegistrador.Activo = False
                        Case "Habilitar"
                            oCmd.CommandText = "UPDATE registradores SET rel_estado = 'H' where idReloj = " & oRegistrador.IDRegistrador
                            oRegistrador.Estado = "H"
                        Case "Por accesos"
                            oCmd.CommandText = "UPDATE registradores SET rel_estado = 'A' where idReloj = " & oRegistrador.IDRegistrador
                            oRegistrador.Estado = "A"
                    End Select
                    ' Only OleDbException is caught per clock, and contOpera counts only updates
                    ' that ran without one.
                    oCmd.ExecuteNonQuery()
                    contOpera = contOpera + 1
                    Auditoria.Despues = "Des: " & oRegistrador.Descripcion & ", Act: " & oRegistrador.Activo & ", Est: " & oRegistrador.Estado

                    fGrabarAuditoria(Auditoria, oCNX, "Registrador Mas operaciones")

                    ' si el registrador es uno que se puede comandar modo remoto,
                    'grabo comando para que sea burleteado o habilitado
                    ' versiones nuevas 4, 5, 6
                    If (oRegistrador.Modelo = "4" Or oRegistrador.Modelo = "5" Or oRegistrador.Modelo = "6") Then

                        If opcHabilitar.Checked Or opcAccesos.Checked = True Then
                            masoperaciones = oRegistrador.Numero

                            If cadena = "Habilitar" Then masoperaciones = masoperaciones & "3"
                            If cadena = "Por accesos" Then masoperaciones = "R"

                            oCmd.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & oRegistrador.IDRegistrador & ",'" & Replace(masoperaciones, "'", "''") & "','Estado registrador')"
                            oCmd.ExecuteNonQuery()

                        End If

                    End If
                Catch ex As OleDbException
                    MessageBox.Show("Error en la rutina de operar con registrador. Detalle: " & ex.Message)
                End Try

            Next
        Else
            ' The warning shows only for an empty list. If the list has items but none is checked,
            ' execution goes on to the data operations below.
            If lvRegistradores.Items.Count = 0 Then
                MessageBox.Show("Debe seleccionar al menos 1 registrador.", "Seleccione registradores para operar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        ' Cleared so that the audit at the end is written only when a data operation below reports
        ' success.
        Auditoria.Despues = ""
        If contOpera > 0 Then
            MessageBox.Show("Se realizo la tarea de: " & cadena & " a " & contOpera & " registradores.", "Otras operaciones", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        If rbHuellas.Checked = True Or rbUsuarios.Checked = True Or optReiniciar.Checked = True Or rbFichadas.Checked Then
            Auditoria.Antes = ""
            Auditoria.Despues = ""
        End If

        ' Each option passes exactly one True flag to pOperarConDatosReloj, and its position
        ' selects the operation. Despues is set only when the call returns True.
        If rbHuellas.Checked = True Then
            cadena = "Borra todas hue"
            If pOperarConDatosReloj(False, True, False, False, lvRegistradores) = True Then Auditoria.Despues = "Se borraron todas las huellas con exito"
        End If
        If rbUsuarios.Checked = True Then
            cadena = "Borra todas per"
            If pOperarConDatosReloj(True, False, False, False, lvRegistradores) = True Then Auditoria.Despues = "Se borraron todas las personas con exito"
        End If
        If rbFichadas.Checked = True Then
            cadena = "Borra todas fic"
            If pOperarConDatosReloj(False, False, True, False, lvRegistradores) = True Then Auditoria.Despues = "Se borraron todas las fichadas con exito"
        End If
        If optReiniciar.Checked = True Then
            cadena = "Reiniciar reg"
            If pOperarConDatosReloj(False, False, False, True, lvRegistradores) = True Then Auditoria.Despues = "Se reinicio el registrador con exito"
        End If
        Cursor.Current = Cursors.Default
        ' If no data option ran, Operacion keeps the state operation's name, but Despues is empty,
        ' so nothing is written.
        Auditoria.Operacion = cadena
        ' Length > 2 rather than > 0: any success message set above passes easily, and an empty
        ' Despues does not.
        If Auditoria.Despues.Length > 2 Then fGrabarAuditoria(Auditoria, oCNX, "Registrador Mas operaciones")
        ' The controls are disabled and then enabled again, in that order, before the panel is
        ' hidden.
        pInhabilitarControles()
        pHabilitarControles()
        PanelMasOperaciones.Visible = False
    End Sub
    ''' <summary>
    ''' Toggling card mode marks the shared record as edited, like the other editing handlers.
    ''' </summary>
    Private Sub chkModoTarjeta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkModoTarjeta.CheckedChanged
        oRegistrador.Cambio = True
    End Sub
End Class
