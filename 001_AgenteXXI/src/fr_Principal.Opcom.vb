' Drives a check-in clock ("central chekin") by hand from the main form and starts or stops the
' agent's cycle. The user picks a clock in cbChekines, which loads RelAct. The Init, Erase, Reset,
' card add and card remove buttons then build a connection label in RegCom, connect with retries,
' run their command steps with retries, and disconnect only if the connection succeeded. Every
' retry loop shares the v_Retrys field and SysRetrys limit. Replies from the clock are trimmed to
' their STX…ETX frame by BuscarEtxStx. Console rows are added with the six columns created on
' Load.
Partial Public Class fr_Principal
    Inherits System.Windows.Forms.Form

    'manejo del dblck (evento)
    Private Sub Consola_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Consola.CellDoubleClick
        ' Picks the icon from the row's colours. ForeColor is checked after BackColor, so a row
        ' with both set to DarkRed shows Exclamation, not Critical.
        Dim MsgBoxTipo As Microsoft.VisualBasic.MsgBoxStyle = MsgBoxStyle.Information
        If Consola.Rows(Consola.CurrentRow.Index).DefaultCellStyle.BackColor = Color.DarkRed Then
            MsgBoxTipo = MsgBoxStyle.Critical
        End If

        If Consola.Rows(Consola.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.DarkRed Then
            MsgBoxTipo = MsgBoxStyle.Exclamation
        End If

        ' Cells 0 to 5 follow the column order created in fr_Principal_Load. Adding 4096
        ' (MsgBoxStyle.SystemModal) keeps the box above other windows.
        MsgBox("Fecha Y Hora: " & Consola.Rows(Consola.CurrentRow.Index).Cells(0).Value & Chr(10) & _
               "Reloj: " & Consola.Rows(Consola.CurrentRow.Index).Cells(1).Value & " - " & _
                           Consola.Rows(Consola.CurrentRow.Index).Cells(2).Value & " - " & _
                           Consola.Rows(Consola.CurrentRow.Index).Cells(3).Value & Chr(10) & _
               "Comando: " & Consola.Rows(Consola.CurrentRow.Index).Cells(4).Value & Chr(10) & _
               "Respuesta: " & Consola.Rows(Consola.CurrentRow.Index).Cells(5).Value, MsgBoxTipo + 4096, "Información detallada")
    End Sub

    'buscar etx stx (function)
    Public Function BuscarEtxStx(ByVal RspReloj As String) As String
        ' A is the zero-based index into RspReloj, and it is shared by both scans so the second
        ' scan starts where the first stopped.
        Dim A As Integer
        Dim RspACK As String

        A = 0
        RspACK = ""
        ' An empty reply is returned unchanged.
        If Len(RspReloj) = 0 Then 'si la respunesta viene vacia 
            BuscarEtxStx = RspReloj
        Else
            ' Any one-character reply is treated as an acknowledgement and replaced by Chr(6),
            ' whatever that character was.
            If Len(RspReloj) = 1 Then 'esto es un ack
                RspACK = Chr(6)
            Else
                ' Both scans stop at the last index, so A never leaves the string. With no STX, A
                ' stays on the last character, the copy loop adds nothing, and only that last
                ' character is returned.
                Do While ((RspReloj(A) <> STX) And (A < (Len(RspReloj) - 1)))
                    A = A + 1
                Loop
                ' Copies from the STX up to, but not including, the ETX. For example, "xx" STX
                ' "AB" ETX "C" gives STX "AB" ETX "C", which drops the leading noise. In commands
                ' built here, the byte after ETX is where CalcularXOR's result goes.
                Do While ((RspReloj(A) <> ETX) And (A < (Len(RspReloj) - 1)))
                    RspACK = RspACK + RspReloj(A)
                    A = A + 1
                Loop
                ' Keeps the ETX and the one character after it, if there is one, so the returned
                ' frame ends with whatever trails the ETX.
                RspACK = RspACK + RspReloj(A)
                If A + 1 < Len(RspReloj) Then
                    RspACK = RspACK + RspReloj(A + 1)
                End If
            End If

            BuscarEtxStx = RspACK
        End If
    End Function

    'crear funcion para pausa 
    Sub Pausa(Tiempo As Short)
        ' Blocks the caller for Tiempo milliseconds without freezing the form. The timer's Tick
        ' sets v_Pausa, and DoEvents keeps handling messages meanwhile, so other UI events,
        ' including clicks, can run during the wait. Timer.Interval rejects values below 1.
        v_Pausa = False
        tmr_Pausa.Interval = Tiempo
        tmr_Pausa.Enabled = True
        While Not v_Pausa
            Application.DoEvents()
        End While

        ' Disabling here stops further Ticks from setting v_Pausa before the next call resets it.
        tmr_Pausa.Enabled = False
    End Sub

    Private Sub tmr_Pausa_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr_Pausa.Tick
        v_Pausa = True
    End Sub

    Private Sub btnINI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINI.Click
        Dim hayConexion As Boolean = False
        Dim DatoA As Integer

        ' The link reads "Iniciar" only while the cycle is stopped (see lnk_IniDet_LinkClicked),
        ' so manual commands cannot overlap the running agent.
        If Me.lnk_IniDet.Text <> "Iniciar" Then
            MessageBox.Show("Debe detener el agente", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' RelAct is loaded when a clock is selected, so an empty selection means there is no clock
        ' to talk to.
        If Me.cbChekines.ControlText = "" Then
            MessageBox.Show("Debe elegir una central chekin", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'define el nombre de la conexion
        If RelAct.TipoCom = "1" Then
            ' TipoCom "1" is labelled as TCP (address:port). Anything else is labelled as a serial
            ' port with its speed.
            RegCom = RelAct.Ip & ":" & RelAct.PuertoTCP
        Else
            RegCom = RelAct.PuertoCom & " (" & RelAct.Velocidad & ")"
        End If


        ' Makes SysRetrys + 1 attempts. If no attempt succeeds, the loop exits with v_Retrys =
        ' SysRetrys + 1, which is what the "> SysRetrys" test detects. For example, with SysRetrys
        ' = 2, attempts 0, 1 and 2 fail and v_Retrys ends at 3.
        For v_Retrys = 0 To SysRetrys
            If Conectar() Then
                Exit For
            End If
        Next
        If v_Retrys > SysRetrys Then
            EdtMon("Se supero la cantidad de reintentos!", ErrCod.Alerta)
        Else
            ' Marks the connection as open so Desconectar runs at the end even if a later step
            ' fails.
            hayConexion = True
            'enviar Inicializar con Comando A
            DatoA = 0
            ' The init steps run strictly in order, A, ACK, B, ACK, D. Each step starts only after
            ' the previous one succeeded within its retries.
            For v_Retrys = 0 To SysRetrys
                If InicializarA(DatoA) Then
                    Exit For
                End If
            Next
            If v_Retrys > SysRetrys Then
                EdtMon("Se supero la cantidad de reintentos!", ErrCod.Alerta)
                LogArc("Inicializando (A): Se supero la cantidad de reintentos!")
            Else
                'envia el ack
                Enviar("ACK", 0, Respuesta)
                'enviar Inicializar con Comando B

                For v_Retrys = 0 To SysRetrys
                    If InicializarB() Then
                        Exit For
                    End If
                Next
                If v_Retrys > SysRetrys Then
                    EdtMon("Se supero la cantidad de reintentos!", ErrCod.Alerta)
                Else
                    'envia el ack
                    Enviar("ACK", 0, Respuesta)
                    'enviar Inicializar con Comando D

                    For v_Retrys = 0 To SysRetrys
                        If InicializarD() Then
                            Exit For
                        End If
                    Next
                    If v_Retrys > SysRetrys Then
                        EdtMon("Se supero la cantidad de reintentos!", ErrCod.Alerta)
                        LogArc("Inicializando (B): Se supero la cantidad de reintentos!")
                    End If
                End If
            End If
        End If

        ' Disconnects only when Conectar succeeded. The log line always uses the TCP address, even
        ' for serial clocks.
        If hayConexion Then Desconectar()
        LogMon(RelAct.Descripcion, RelAct.Ip & ":" & RelAct.PuertoTCP, RelAct.Nro, "OPCOM", "Fin inicializar", 3)


    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        Dim BorraON As Boolean = False

        If Me.lnk_IniDet.Text <> "Iniciar" Then
            MessageBox.Show("Debe detener el agente", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Me.cbChekines.ControlText = "" Then
            MessageBox.Show("Debe elegir una central chekin", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Erasing is refused when CantRegs is zero.
        If Me.CantRegs = 0 Then
            MessageBox.Show("Reloj sin registraciones o falta inicializar. Verifique.", "Borrar registraciones.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Answering No cancels before any connection is opened.
        If MessageBox.Show("Se borraran todas las registraciones de la centra chekin. ESta seguro que desea continuar?", "ADVERTENCIA", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then Exit Sub

        'define el nombre de la conexion
        If RelAct.TipoCom = "1" Then
            RegCom = RelAct.Ip & ":" & RelAct.PuertoTCP
        Else
            RegCom = RelAct.PuertoCom & " (" & RelAct.Velocidad & ")"
        End If


        For v_Retrys = 0 To SysRetrys
            If Conectar() Then
                Exit For
            End If
        Next
        If v_Retrys > SysRetrys Then
            EdtMon("Se supero la cantidad de reintentos!", ErrCod.Alerta)
        Else
            ' Set as soon as the connection opens, so Desconectar runs whether or not the erase
            ' succeeds.
            BorraON = True
            'borrar reloj

            For v_Retrys = 0 To SysRetrys
                If BorrarReloj() Then
                    Exit For
                End If
            Next
            If v_Retrys > SysRetrys Then
                ' The alert includes the ErrTec(RelAct.Id, 0) counter, which shows the
                ' no-communication count for this clock.
                EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom) = " & CStr(ErrTec(RelAct.Id, 0)), ErrCod.Alerta)
                LogArc("Borrando: Se supero la cantidad de reintentos! E.T.(SinCom) = " & CStr(ErrTec(RelAct.Id, 0)))
            End If
        End If

        If BorraON Then Desconectar()
        LogMon(RelAct.Descripcion, RelAct.Ip & ":" & RelAct.PuertoTCP, RelAct.Nro, "OPCOM", "Fin Borrar", 3)
    End Sub

    'RelAct
    Private Sub cbChekines_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbChekines.SelectedIndexChanged
        ' Every manual command reads RelAct, so this selection must happen before any button is
        ' used. The log records the current retry and timeout settings.
        RelAct = buscarRegistrador(Me.cbChekines.ControlText)
        LogMon(RelAct.Descripcion, RelAct.Ip & ":" & RelAct.PuertoTCP, RelAct.Nro, "OPCOM", "Reg: " & Me.cbChekines.ControlText & ".Reintentos: " & SysRetrys & ". Timeout: " & SysTimeOut, 3)
    End Sub


    Private Sub ebGrupoOpcom_ExpandChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles ebGrupoOpcom.ExpandChange


        ' Only opening the group is checked. CompruebaUsuario returns 0 to allow, 1 when the user
        ' lacks permission, and 2 for a bad user or password. Codes 1 and 2 collapse the group
        ' again, and any other value leaves it as it is.
        If Me.ebGrupoOpcom.Expanded Then
            Select Case CompruebaUsuario()
                Case 0
                    Me.ebGrupoOpcom.Expanded = True
                Case 1
                    'Puede acceder con su usuario pero no tiene permisos
                    MessageBox.Show("No tiene permisos para esta funcion.", "Notificacion.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.ebGrupoOpcom.Expanded = False
                Case 2
                    'Usuario y/o Password erroneo
                    MessageBox.Show("Usuario y/o clave invalido.", "Notificacion.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.ebGrupoOpcom.Expanded = False
            End Select
        End If
    End Sub

    Private Sub cbChekines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbChekines.Click

    End Sub

    Private Sub btnRESET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRESET.Click
        ' The frame is STX, "R", clock number, "C", ETX, followed by the XOR byte computed over
        ' everything before it. It is built from RelAct before the checks below.
        Dim comando As String = ""
        Dim hayConexion As Boolean = False
        'reset sin inicializar
        comando = STX & "R" & RelAct.Nro & "C" & ETX
        comando = comando & CalcularXOR(comando)

        If Me.lnk_IniDet.Text <> "Iniciar" Then
            MessageBox.Show("Debe detener el agente", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Me.cbChekines.ControlText = "" Then
            MessageBox.Show("Debe elegir una central chekin", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If MessageBox.Show("Se borraran todos los datos de la central chekin. ESta seguro que desea continuar?", "ADVERTENCIA", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then Exit Sub

        'define el nombre de la conexion
        If RelAct.TipoCom = "1" Then
            RegCom = RelAct.Ip & ":" & RelAct.PuertoTCP
        Else
            RegCom = RelAct.PuertoCom & " (" & RelAct.Velocidad & ")"
        End If


        For v_Retrys = 0 To SysRetrys
            If Conectar() Then
                Exit For
            End If
        Next
        ' Unlike Init and Erase, a failed connection returns here, so hayConexion stays False and
        ' there is nothing to close.
        If v_Retrys > SysRetrys Then
            EdtMon("Se supero la cantidad de reintentos!", ErrCod.Alerta)
            Exit Sub
        End If
        hayConexion = True
        For v_Retrys = 0 To SysRetrys
            If EnviarComando(comando, "Reset OPCOM. Reloj: " & RelAct.Nro) Then
                Exit For
            End If
        Next
        If v_Retrys > SysRetrys Then
            EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom) = " & CStr(ErrTec(RelAct.Id, 0)), ErrCod.Alerta)
            LogArc("Reseteando: Se supero la cantidad de reintentos! E.T.(SinCom) = " & CStr(ErrTec(RelAct.Id, 0)))
        End If

        If hayConexion Then Desconectar()
    End Sub

    Private Sub btnAltaTarjeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAltaTarjeta.Click
        Dim comando As String = ""
        Dim hayConexion As Boolean = False
        ' The add-card frame puts the command "5", the text typed in txtTarjeta, and "A0" between
        ' STX and ETX, followed by the XOR byte.
        comando = STX & "R" & RelAct.Nro & "5" & Me.txtTarjeta.ControlText & "A0" & ETX
        comando = comando & CalcularXOR(comando)

        If Me.lnk_IniDet.Text <> "Iniciar" Then
            MessageBox.Show("Debe detener el agente", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Me.cbChekines.ControlText = "" Then
            MessageBox.Show("Debe elegir una central chekin", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'define el nombre de la conexion
        If RelAct.TipoCom = "1" Then
            RegCom = RelAct.Ip & ":" & RelAct.PuertoTCP
        Else
            RegCom = RelAct.PuertoCom & " (" & RelAct.Velocidad & ")"
        End If


        For v_Retrys = 0 To SysRetrys
            If Conectar() Then
                Exit For
            End If
        Next
        If v_Retrys > SysRetrys Then
            EdtMon("Se supero la cantidad de reintentos!", ErrCod.Alerta)
            Exit Sub
        End If
        hayConexion = True
        For v_Retrys = 0 To SysRetrys
            If EnviarComando(comando, "Alta Tarjeta OPCOM. Reloj: " & RelAct.Nro) Then
                Exit For
            End If
        Next
        If v_Retrys > SysRetrys Then
            EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom) = " & CStr(ErrTec(RelAct.Id, 0)), ErrCod.Alerta)
            LogArc("Envaindo alta: Se supero la cantidad de reintentos! E.T.(SinCom) = " & CStr(ErrTec(RelAct.Id, 0)))
        End If

        If hayConexion Then Desconectar()
    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        Dim comando As String = ""
        Dim hayConexion As Boolean = False
        ' The same frame as the add-card one, but with the command "4" and no "A0" suffix. The log
        ' names it a card removal ("BAja Tarjeta").
        comando = STX & "R" & RelAct.Nro & "4" & Me.txtTarjeta.ControlText & ETX
        comando = comando & CalcularXOR(comando)

        If Me.lnk_IniDet.Text <> "Iniciar" Then
            MessageBox.Show("Debe detener el agente", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Me.cbChekines.ControlText = "" Then
            MessageBox.Show("Debe elegir una central chekin", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'define el nombre de la conexion
        If RelAct.TipoCom = "1" Then
            RegCom = RelAct.Ip & ":" & RelAct.PuertoTCP
        Else
            RegCom = RelAct.PuertoCom & " (" & RelAct.Velocidad & ")"
        End If


        For v_Retrys = 0 To SysRetrys
            If Conectar() Then
                Exit For
            End If
        Next
        If v_Retrys > SysRetrys Then
            EdtMon("Se supero la cantidad de reintentos!", ErrCod.Alerta)
            Exit Sub
        End If
        hayConexion = True
        For v_Retrys = 0 To SysRetrys
            If EnviarComando(comando, "BAja Tarjeta OPCOM. Reloj: " & RelAct.Nro) Then
                Exit For
            End If
        Next
        If v_Retrys > SysRetrys Then
            EdtMon("Se supero la cantidad de reintentos! E.T.(SinCom) = " & CStr(ErrTec(RelAct.Id, 0)), ErrCod.Alerta)
            LogArc("Envaindo baja: Se supero la cantidad de reintentos! E.T.(SinCom) = " & CStr(ErrTec(RelAct.Id, 0)))
        End If

        If hayConexion Then Desconectar()
    End Sub

    Private Sub cbChekines_ComboBoxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbChekines.ComboBoxTextChanged

    End Sub

    Private Sub fr_Principal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AgTitulo = Me.Text
        ' The column order fixes the cell indices that Consola_CellDoubleClick reads.
        For Each Columna As String In New String() {"Fecha y Hora", "Reloj", "Descripción", "Comunicación", "Comando", "Respuesta"}
            Consola.Columns.Add(Columna, Columna)
        Next
        ' Códigos de evento del reloj como se graban en fichada_evento, y códigos de las alertas
        ' técnicas 0 a 4 (AT-Sin Comunicacion ... AT-Fichada Invalida).
        For i As Short = 0 To 22
            ' Stores each event code as two digits, for example 7 becomes "07".
            Eventos(i) = Format(i, "00")
        Next
        ' TipoError and TipoErrMon are parallel by index: code "30" pairs with "Sin Comunicación",
        ' and so on up to "34".
        TipoError = New String() {"30", "31", "32", "33", "34"}
        TipoErrMon = New String() {"Sin Comunicación", "Fuera de Hora", "Fichadas Erróneas", "Error insertando fichada", "Error validando fichada"}

        ' The INI file is read before the database connection is made, and LeerCfg runs only after
        ' the connection succeeds. If the connection fails, the form still opens with an empty
        ' clock list.
        LeerIni()
        If Not ConectarBD(AgEstacion, errBD) Then
            MsgBox("Se ha producido el siguiente error al conectarse con la base de datos:" & vbLf & vbLf & errBD, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Error de inicio")
        Else
            LeerCfg()
            AgEstacion.Descripcion = ObtenerEstacionDescripcion(AgEstacion.Id)
            ' A bad user or password ends the whole application at once with End.
            If CompruebaUsuario() = 2 Then
                MessageBox.Show("Usuario y/o clave invalido.", "Notificacion.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            End If
            'Centrales chekin de esta estación para la consola Opcom
            datRel = New OleDb.OleDbDataAdapter("SELECT rel_descripcion FROM Registradores WHERE rel_estacion = ? AND rel_modelo IN('3', '4', '5', '6') ORDER BY idReloj ASC", cnnGral)
            datRel.SelectCommand.Parameters.AddWithValue("@rel_estacion", AgEstacion.Id)
            dstRel = New DataTable
            datRel.Fill(dstRel)
            For i As Short = 0 To dstRel.Rows.Count - 1
                ' Descriptions are trimmed because the selected text is passed to
                ' buscarRegistrador to load RelAct.
                cbChekines.Items.Add(Trim(dstRel.Rows(i).Item("rel_descripcion")))
            Next
        End If
        ' Runs even after a database failure, in which case the station description may be empty.
        Me.Text = AgTitulo & " - Estación: " & AgEstacion.Descripcion
        LogMon("", "", "", "Inicio", txt_InfoBD.Text, 0)
    End Sub

    Private Sub fr_Principal_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The form always opens in the stopped state, matching the "Iniciar" text the manual
        ' commands require.
        txt_InfoEstado.Text = "Detenido"
        img_Estado.Image = iml_Estado.Images(0)
        nfy_Agente.Icon = icn_AgDetenido.Icon
        nfy_Agente.Visible = True
    End Sub

    Private Sub mnu_Iniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Iniciar.Click
        ' Ciclo runs until the agent stops, so it starts once the menu has closed.
        Me.BeginInvoke(New MethodInvoker(AddressOf IniciarCiclo))
    End Sub

    Private Sub mnu_Detener_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Detener.Click
        DetenerCiclo()
    End Sub

    Private Sub lnk_IniDet_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_IniDet.LinkClicked
        ' The link text doubles as the state flag: "Iniciar" means stopped.
        If lnk_IniDet.Text = "Iniciar" Then
            IniciarCiclo()
        Else
            DetenerCiclo()
        End If
    End Sub

    Private Sub mnu_Mostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Mostrar.Click
        ' Show undoes lnk_Ocultar's Hide, Normal restores a minimized window, and Activate brings
        ' the form to the front.
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

    Private Sub lnk_Ocultar_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Ocultar.LinkClicked
        Me.Hide()
    End Sub

    Private Sub lnk_Config_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Config.LinkClicked
        fr_Config.ShowDialog()
    End Sub

    Private Sub mnu_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Salir.Click, lnk_Salir.LinkClicked
        ' Hides the tray icon before closing so it does not stay in the notification area after
        ' the form has gone.
        nfy_Agente.Visible = False
        Me.Close()
    End Sub
End Class
