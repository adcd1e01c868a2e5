' Handles the registrador form's delete, save, cancel and exit commands, and tracks edits to its
' fields. The toolbar button, the menu item and the context menu item all reach the same delete,
' save and cancel routines. Deletion removes registradores rows, writes an audit row and removes
' rel_persona_registradores links over the shared connection oCNX, then refreshes the list. The
' field-change handlers set oRegistrador.Cambio so the object records that something was edited.
' The model and communication combos enable or disable the fields that apply to the chosen device.
Partial Public Class frmRegistradores
    Inherits System.Windows.Forms.Form

#Region "Contextual"
    ''' <summary>
    ''' Clears every check mark in lvRegistradores, so the next delete works from an empty
    ''' selection.
    ''' </summary>
    Private Sub ToolStripLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel5.Click
        Dim i As Integer
        For i = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' The button, tsmBorrar and cmBorrar all call the same delete routine, so a change to it
    ''' affects all three.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        pBorrarRegistrador()
    End Sub

    ''' <summary>
    ''' With more than one checked item, deletes every checked registrador after one confirmation.
    ''' Otherwise it deletes the registrador held in oRegistrador after its own confirmation. For
    ''' each deletion it runs three statements in order: the registradores row, an audit row, and
    ''' the links in rel_persona_registradores. If anything was deleted, the list is refilled and
    ''' the form shows the first entry or blank fields.
    ''' </summary>
    Private Sub pBorrarRegistrador()
        Dim cmdBorrar As New OleDb.OleDbCommand
        Dim oAuditoria As New cAuditoria
        Dim cantidadRegistros As Integer
        Dim errores As Integer
        Dim salir As Boolean
        Dim borrado As Boolean
        ' The audit fields are set once, so every audit row written in one call shares the same
        ' user, timestamp, function and "Baja" operation. Despues is never assigned here.
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Registradores"
        oAuditoria.Operacion = "Baja"

        ' The connection is opened only if it is closed. An OleDbException here is shown and the
        ' routine ends, so no command runs on a connection that failed to open.
        Try
            cmdBorrar.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
        Catch ex As OleDb.OleDbException
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' One or no checked item falls through to the single-delete branch, which ignores the
        ' check marks and uses whatever registrador is currently loaded in oRegistrador.
        If lvRegistradores.CheckedIndices.Count > 1 Then
            If MessageBox.Show("Hay mas de un  registrador seleccionad. Realmente desdea eliminarlos a todos?", "Baja de registrador", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            cantidadRegistros = 0
            errores = 0
            salir = False
            ' The index advances past unchecked items and past items whose delete failed. A deleted
            ' item is removed from the list, so the next item moves into the same index and is
            ' checked on the next pass.
            While salir = False
                If lvRegistradores.Items(cantidadRegistros).Checked = True Then
                    ' The first column's text must be convertible to Long. A conversion failure is
                    ' not an OleDbException, so the Catch below does not handle it.
                    oRegistrador.IDRegistrador = CType(lvRegistradores.Items(cantidadRegistros).Text, Long)
                    oRegistrador.Descripcion = lvRegistradores.Items(cantidadRegistros).SubItems(1).Text

                    borrado = False
                    Try
                        cmdBorrar.CommandText = "delete from registradores where idReloj = " & oRegistrador.IDRegistrador
                        cmdBorrar.ExecuteNonQuery()
                        ' The counter goes up right after the registradores delete succeeds, so it
                        ' counts deleted registradores. It drives the summary message and the list
                        ' reload at the end.
                        errores = errores + 1
                        lvRegistradores.Items(cantidadRegistros).Remove()
                        borrado = True
                        oAuditoria.Antes = "Id: " & oRegistrador.IDRegistrador & "; Des: " & oRegistrador.Descripcion
                        ' The audit insert is built by concatenation. Only Antes has its single
                        ' quotes doubled, because the description can contain them.
                        cmdBorrar.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) values (" & "'" & oAuditoria.Fecha & "', " & oAuditoria.Usuario & ",'" & oAuditoria.Funcion & "','" & Replace(oAuditoria.Antes, "'", "''") & "','" & oAuditoria.Despues & "','" & oAuditoria.Operacion & "')"
                        cmdBorrar.ExecuteNonQuery()
                        cmdBorrar.CommandText = "delete from rel_persona_registradores where idreloj = ?"
                        ' OleDb binds "?" placeholders by position, so the parameter name is not
                        ' used for matching.
                        cmdBorrar.Parameters.AddWithValue("@idreloj", oRegistrador.IDRegistrador)
                        cmdBorrar.ExecuteNonQuery()
                        ' The parameters are cleared so that each pass adds exactly one parameter
                        ' for this statement instead of piling them up.
                        cmdBorrar.Parameters.Clear()
                    Catch ex As OleDb.OleDbException
                        MessageBox.Show("Error en la rutina de borrado de registrador. Detalle: " & ex.Message)
                        ' If the registradores delete itself failed, borrado is False and the
                        ' index moves past the item, which stays in the list. If a later statement
                        ' failed, the item was already removed, so the index stays put. The next
                        ' item has shifted into that slot and is checked on the next pass.
                        If Not borrado Then cantidadRegistros = cantidadRegistros + 1
                    End Try
                Else
                    cantidadRegistros = cantidadRegistros + 1
                End If
                ' Example: A checked, B unchecked, C checked. A is deleted and B moves to index 0.
                ' B is skipped, so the index goes to 1. C sits at index 1 and is deleted, leaving
                ' one item. Now 1 > 0, so the loop ends.
                If cantidadRegistros > lvRegistradores.Items.Count - 1 Then
                    salir = True
                End If
            End While
        Else
            If MessageBox.Show("Realmente desea borrar al registrador" & oRegistrador.Descripcion & ".", "Baja de registrador", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                Try
                    cmdBorrar.CommandText = "delete from registradores where idreloj = " & oRegistrador.IDRegistrador
                    cmdBorrar.ExecuteNonQuery()
                    errores = errores + 1
                    oAuditoria.Antes = "Id: " & oRegistrador.IDRegistrador & "; Des: " & oRegistrador.Descripcion
                    cmdBorrar.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) values (" & "'" & oAuditoria.Fecha & "', " & oAuditoria.Usuario & ",'" & oAuditoria.Funcion & "','" & Replace(oAuditoria.Antes, "'", "''") & "','" & oAuditoria.Despues & "','" & oAuditoria.Operacion & "')"
                    cmdBorrar.ExecuteNonQuery()
                    ' This branch builds the link delete by concatenation rather than with a
                    ' parameter. The statement order is the same as in the loop.
                    cmdBorrar.CommandText = "delete from rel_persona_registradores where idreloj = " & oRegistrador.IDRegistrador
                    cmdBorrar.ExecuteNonQuery()
                Catch ex As OleDb.OleDbException
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If

        ' Example: three deletions give "Se han eliminado 3 registradores."; one deletion gives
        ' the single-success message. With zero deletions, the list is not reloaded.
        If errores > 0 Then
            If errores > 1 Then
                MessageBox.Show("Se han eliminado " & errores & " registradores.", "Baja de registrador", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente al registrador", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            pCargarListaRegistradores("select * from registradores order by rel_descripcion", lvRegistradores)
            pSeleccionarRegistrador(True)
            If lvRegistradores.Items.Count > 0 Then
                pMostrarRegistrador()
            Else
                pLimpiarControles()
            End If
        End If
        ' Runs after every path that gets past the connection check and the multi-delete prompt,
        ' including a cancelled single delete. The two earlier Exit Sub paths skip it.
        pInhabilitarControles()
    End Sub
    ''' <summary>
    ''' Sets the combos back to the "Elija" text and empties cbVelocidad and the text boxes. It is
    ''' used when the list is empty after a delete.
    ''' </summary>
    Private Sub pLimpiarControles()
        Me.txtID.Text = ""
        Me.txtDescripcion.Text = ""
        Me.txtNumero.Text = ""
        Me.cbModelo.Text = "Elija"
        Me.cbTipoComunicacion.Text = "Elija"
        Me.txtIP.Text = ""
        Me.txtTCP.Text = ""
        Me.cbSerie.Text = "Elija"
        Me.cbVelocidad.Text = ""
        Me.txtClave.Text = ""
        Me.txtSerie.Text = ""
    End Sub

    Private Sub btnSalir_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        pNuevoRegistrador()
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        ' Panel1 is disabled while pGrabarRegistrador runs, so its controls take no input until
        ' the save returns.
        Me.Panel1.Enabled = False
        pGrabarRegistrador()
        Me.Panel1.Enabled = True
    End Sub

    Private Sub btnCancelar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        pCancelarRegistradores()
    End Sub

    Private Sub btnSalir_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        ' PanelMasOperaciones is hidden before the form closes.
        Me.PanelMasOperaciones.Visible = False
        Me.Close()

    End Sub

    Private Sub tsmBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBorrar.Click
        pBorrarRegistrador()
    End Sub

    Private Sub tsmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGrabar.Click
        pGrabarRegistrador()
    End Sub

    Private Sub tsmCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCancelar.Click
        pCancelarRegistradores()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ToolStrip3_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip3.ItemClicked

    End Sub

    Private Sub cmBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmBorrar.Click
        pBorrarRegistrador()
    End Sub

    Private Sub cmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmGrabar.Click
        pGrabarRegistrador()

    End Sub

    ''' <summary>
    ''' Unlike pCancelarRegistradores, this only calls pInhabilitarControles before returning
    ''' oRegistrador to tVIEW. It does not call pHabilitarControles afterwards.
    ''' </summary>
    Private Sub cmCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCancelar.Click
        pInhabilitarControles()
        oRegistrador.Operacion = tVIEW
    End Sub

    Private Sub SalirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem1.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' pInhabilitarControles runs first and pHabilitarControles second, so whatever the second call
    ''' sets is what remains. Both run before the operation is set back to tVIEW.
    ''' </summary>
    Private Sub pCancelarRegistradores()
        pInhabilitarControles()
        pHabilitarControles()
        oRegistrador.Operacion = tVIEW

    End Sub

#End Region

    ''' <summary>
    ''' Any selection marks the registrador as changed. Only the texts "Serie" and "Ethernet" switch
    ''' the serial or network fields; any other text leaves their enabled state as it was.
    ''' </summary>
    Private Sub cbTipoComunicacion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTipoComunicacion.SelectedIndexChanged
        oRegistrador.Cambio = True
        If Me.cbTipoComunicacion.Text = "Serie" Then
            Me.txtIP.Enabled = False
            Me.txtTCP.Enabled = False
            Me.cbSerie.Enabled = True
            Me.cbVelocidad.Enabled = True
            Exit Sub
        End If
        If Me.cbTipoComunicacion.Text = "Ethernet" Then
            Me.cbSerie.Enabled = False
            Me.cbVelocidad.Enabled = False
            Me.txtIP.Enabled = True
            Me.txtTCP.Enabled = True
        End If
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        oRegistrador.Cambio = True
        If oRegistrador.Operacion = tNEW And oComunicacionCFG.FormatoSalida <> "S" Then
            ' With Operacion 1 the file path follows the description. For example, a description
            ' of "Entrada" gives "<application folder>\Entrada.cro". Output format "S" keeps the
            ' generated name set by pHabilitarControlesEdicion.
            Me.txtArchivo.Text = My.Application.Info.DirectoryPath & "\" & Me.txtDescripcion.Text & ".cro"
        End If
    End Sub

    ''' <summary>
    ''' A number change also sets cambioTipoAcceso, a flag separate from Cambio.
    ''' </summary>
    Private Sub txtNumero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero.TextChanged
        oRegistrador.Cambio = True
        oRegistrador.cambioTipoAcceso = True
    End Sub

    ''' <summary>
    ''' Reacts only while oRegistrador.Operacion is tEDIT or tNEW, so a model set in any other mode
    ''' leaves the fields untouched. The models fall into four groups: ZK BW/TFT and Cronos, the
    ''' Chekin family, OPTUM, and ZK - IN01. Each group sets which fields are enabled and their
    ''' default values; a model text outside these groups changes only the card-mode box below.
    ''' </summary>
    Private Sub cbModelo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbModelo.SelectedIndexChanged
        If oRegistrador.Operacion = tEDIT Or oRegistrador.Operacion = tNEW Then

            oRegistrador.Cambio = True

            If Me.cbModelo.Text = "ZK - BW" Or Me.cbModelo.Text = "ZK - TFT" Or Me.cbModelo.Text = "Cronos FC" Or Me.cbModelo.Text = "Cronos FP" Or Me.cbModelo.Text = "Cronos VL" Then
                Me.cbEstado.Text = ""
                Me.cbEstado.Enabled = False
                Me.chkControlAsistencia.Checked = True
                Me.chkEsLector.Enabled = True
                Me.grupoTipoAcceso.Enabled = False
                Me.iiTiempoApertura.Enabled = False
                Me.txtSerie.Text = ""
                Me.txtSerie.Enabled = False
                Me.txtClave.Enabled = True
                Me.txtIP.Enabled = True
                Me.txtTCP.Enabled = True
                Me.cbTipoComunicacion.Enabled = True
                Me.txtArchivo.Enabled = True
                Me.cbEstacion.Enabled = True
            Else
                ' The Chekin models get port 7001 here. The port defaults for the other models are
                ' set after the branch.
                If Me.cbModelo.Text = "Chekin II" Or Me.cbModelo.Text = "Chekin XXI" Or Me.cbModelo.Text = "Chekin w34" Then
                    Me.txtClave.Enabled = False
                    Me.cbEstado.Text = "Habilitado"
                    Me.cbEstado.Enabled = True
                    Me.chkControlAsistencia.Checked = False
                    Me.chkEsLector.Enabled = False
                    Me.txtSerie.Text = ""
                    Me.txtSerie.Enabled = False
                    Me.grupoTipoAcceso.Enabled = True
                    Me.iiTiempoApertura.Enabled = True
                    Me.txtTCP.Text = "7001"
                Else
                    If Me.cbModelo.Text = "OPTUM" Then
                        Me.txtClave.Enabled = False
                        Me.cbEstado.Text = "Habilitado"
                        Me.cbEstado.Enabled = True
                        Me.grupoTipoAcceso.Enabled = False
                        Me.iiTiempoApertura.Enabled = False
                        Me.chkEsLector.Enabled = False
                        Me.txtSerie.Text = ""
                        Me.txtSerie.Enabled = False
                        Me.chkControlAsistencia.Checked = True
                    Else
                        If Me.cbModelo.Text = "ZK - IN01" Then
                            Me.txtSerie.Enabled = True
                            Me.txtIP.Enabled = False
                            Me.txtTCP.Enabled = False
                            Me.cbTipoComunicacion.Enabled = False
                            Me.cbSerie.Enabled = False
                            Me.cbVelocidad.Enabled = False
                            Me.txtClave.Enabled = False
                            Me.txtArchivo.Enabled = False
                            Me.cbEstado.Text = ""
                            Me.cbEstado.Enabled = False
                            Me.cbEstacion.Enabled = False
                            Me.grupoTipoAcceso.Enabled = False
                            Me.iiTiempoApertura.Enabled = False
                            Me.chkControlAsistencia.Checked = True
                            Me.chkEsLector.Enabled = False
                        End If
                    End If
                End If
            End If
            ' The card-mode box is cleared and disabled for every model. Only "Chekin w34"
            ' re-enables it, and it stays unchecked.
            Me.chkModoTarjeta.Enabled = False
            Me.chkModoTarjeta.Checked = False
            If Me.cbModelo.Text = "Chekin w34" Then
                Me.chkModoTarjeta.Enabled = True
            End If
            ' Example: "Cronos FP" takes the first branch above, then gets port 5005 here. "ZK -
            ' TFT" gets 4370. OPTUM and ZK - IN01 keep whatever port was already entered.
            If Me.cbModelo.Text = "Cronos FC" Or Me.cbModelo.Text = "Cronos FP" Or Me.cbModelo.Text = "Cronos VL" Then
                Me.txtTCP.Text = "5005"
            End If
            If Me.cbModelo.Text = "ZK - BW" Or Me.cbModelo.Text = "ZK - TFT" Then
                Me.txtTCP.Text = "4370"
            End If
        End If
    End Sub

    ''' <summary>
    ''' This one handler serves both txtTCP and TextBoxX4.
    ''' </summary>
    Private Sub txtTCP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTCP.TextChanged, TextBoxX4.TextChanged
        oRegistrador.Cambio = True
    End Sub

    Private Sub cbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSerie.SelectedIndexChanged, ComboBoxEx6.SelectedIndexChanged
        oRegistrador.Cambio = True
    End Sub

    Private Sub cbVelocidad_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbVelocidad.SelectedIndexChanged, ComboBoxEx5.SelectedIndexChanged
        oRegistrador.Cambio = True
    End Sub

    ''' <summary>
    ''' CambioClave is set along with Cambio, so a key change is tracked apart from other edits.
    ''' </summary>
    Private Sub txtClave_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClave.TextChanged, TextBoxX5.TextChanged
        oRegistrador.Cambio = True
        oRegistrador.CambioClave = True
    End Sub

    Private Sub txtArchivo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtArchivo.TextChanged, TextBoxX6.TextChanged
        oRegistrador.Cambio = True
    End Sub

    Private Sub chkActivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkActivo.CheckedChanged
        oRegistrador.Cambio = True
    End Sub

    ''' <summary>
    ''' The button only calls pProbarConexion.
    ''' </summary>
    Private Sub btnConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConexion.Click
        pProbarConexion()
    End Sub

End Class
