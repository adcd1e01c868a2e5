Imports System.Data.OleDb

Partial Public Class formPersonas
    Inherits System.Windows.Forms.Form

    Private Sub btnMOAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMOAceptar.Click
        Dim command As New OleDb.OleDbCommand
        Dim i As Integer
        Dim sIDs As String
        Dim oA As New cAuditoria
        Dim lIdAuxiliar As Long
        Dim desde As String = ""
        sIDs = ""
        'Verifico que hayan seleccionado al menos una persona en la lista
        If lvPersonas.CheckedItems.Count < 1 Then
            MessageBox.Show("No ha seleccinado ninguna persona.")
            Exit Sub
        End If

        ' Despues must start empty because each section checks its length to decide whether to
        ' prepend " + ".
        oA.Usuario = oUsuarioLogueado.id
        oA.Fecha = Now()
        oA.Funcion = "Personas"
        oA.Operacion = "Edicion Masiva"
        oA.Despues = ""

        'Creo la primera parte de la cadena de comandos
        command.Connection = oCNX
        Try
            ' The shared connection is opened only when closed and is left open afterwards for
            ' other screens.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
        Catch ex As Exception
            MessageBox.Show("Problemas de conexion con la base de datos")
            Exit Sub
        End Try
        ' This prefix is exactly 20 characters, so every later "Length > 20" check means at least
        ' one assignment is already appended and a comma is needed. Changing this text means
        ' changing every one of those checks.
        command.CommandText = "UPDATE personas SET "

        'Si quiere activar las operaciones
        If optActivar.Checked = True Then
            'Primero revisamos que los dos check de extras y sabado-ingles no esto chequeados
            If chkExtrasMO.Checked = True Then
                ' Extras is always the first possible assignment, so it never needs a comma. It
                ' must stay first, or the field it follows would be joined without a separator.
                command.CommandText += " per_extras = 'S'" 'aprovecho la longitud de strings para seguir el proceso y poner o no la ","
                ' Plain assignment rather than append is only correct because this is the first
                ' entry and Despues was set to empty above.
                oA.Despues = "Act Extras"
            End If
            If chkSIMO.Checked = True Then
                ' 20 is the length of "UPDATE personas SET ". Past it, an earlier assignment
                ' exists and this one must be separated by a comma.
                If command.CommandText.Length > 20 Then command.CommandText += ", "
                command.CommandText += " per_sabado_ingles = 'S'"
                If oA.Despues.Length > 0 Then oA.Despues += " + "
                oA.Despues += "Act S.Ingles"
            End If
            If chkPyUMO.Checked = True Then
                If command.CommandText.Length > 20 Then command.CommandText += ", "
                command.CommandText += " per_primera_Ultima = 'S'"
                If oA.Despues.Length > 0 Then oA.Despues += " + "
                oA.Despues += "Act PyU"

            End If
        End If

        'Si quiere desactivar las operaciones
        If optDesactivar.Checked = True Then
            'Primero revisamos que los dos check de extras y sabado-ingles no esto chequeados
            If chkExtrasMO.Checked = True Then
                command.CommandText += " per_extras = 'N'" 'aprovecho la longitud de strings para seguir el proceso y poner o no la ","
                ' Same as the activate branch: first entry, so assignment instead of append.
                oA.Despues = "Desact Extras"
            End If
            If chkSIMO.Checked = True Then
                If command.CommandText.Length > 20 Then command.CommandText += ", "
                command.CommandText += " per_sabado_ingles = 'N'"
                If oA.Despues.Length > 0 Then oA.Despues += " + "
                oA.Despues += "Desact S.Ingles"
            End If
            If chkPyUMO.Checked = True Then
                If command.CommandText.Length > 20 Then command.CommandText += ", "
                command.CommandText += " per_primera_Ultima = 'N'"
                If oA.Despues.Length > 0 Then oA.Despues += " + "
                oA.Despues += "Desact PyU"
            End If
        End If

        'Ahora me fijo si hay alguna opcion de horario, categoria, etc.
        'Horario
        If cbHorarioMO.Text.Length > 0 Then
            'Objetivo: esto deja embebidas TEXTBOX en el string del command.CommandText para poder comprobar si se va a hacer o no la operacion
            If command.CommandText.Length > 20 Then command.CommandText += ", "
            ' Single quotes are doubled so a description like O'Neil is sent as O''Neil inside the
            ' literal. The id is written unquoted into the SET list.
            lIdAuxiliar = fBuscarID("select idhorario as id from horarios where hor_descripcion = '" & Replace(cbHorarioMO.Text, "'", "''") & "'", oCNX)
            command.CommandText += " per_horario = " & lIdAuxiliar
            If oA.Despues.Length > 0 Then oA.Despues += " + "
            ' The audit keeps both the resolved id and the text the user picked, so a wrong lookup
            ' can be traced.
            oA.Despues += "Hor= " & lIdAuxiliar & ", " & cbHorarioMO.Text & ", "
        End If

        'Categorias
        If cbCategoriaMO.Text.Length > 0 Then
            'Objetivo: esto deja embebidas TEXTBOX en el string del command.CommandText para poder comprobar si se va a hacer o no la operacion
            If command.CommandText.Length > 20 Then command.CommandText += ", "
            lIdAuxiliar = fBuscarID("select idcategoria as id from categorias where cat_descripcion = '" & Replace(cbCategoriaMO.Text, "'", "''") & "'", oCNX)
            command.CommandText += " per_categoria = " & lIdAuxiliar
            If oA.Despues.Length > 0 Then oA.Despues += " + "
            oA.Despues += "Categ= " & lIdAuxiliar & ", " & cbCategoriaMO.Text & ", "
        End If

        'Agrupaciones
        'Ag1
        If cbAg1MO.Text.Length > 0 Then
            'Objetivo: esto deja embebidas TEXTBOX en el string del command.CommandText para poder comprobar si se va a hacer o no la operacion
            If command.CommandText.Length > 20 Then command.CommandText += ", "
            lIdAuxiliar = fBuscarID("select idagrupacion1 as id from Agrupacion1 where agrup1_descripcion = '" & Replace(cbAg1MO.Text, "'", "''") & "'", oCNX)
            command.CommandText += " per_agrupacion1 = " & lIdAuxiliar
            If oA.Despues.Length > 0 Then oA.Despues += " + "
            oA.Despues += "Agrup1= " & lIdAuxiliar & ", " & cbAg1MO.Text & ", "
        End If

        'Ag2
        If cbAg2MO.Text.Length > 0 Then
            'Objetivo: esto deja embebidas TEXTBOX en el string del command.CommandText para poder comprobar si se va a hacer o no la operacion
            If command.CommandText.Length > 20 Then command.CommandText += ", "
            lIdAuxiliar = fBuscarID("select idagrupacion2 as id from Agrupacion2 where agrup2_descripcion = '" & Replace(cbAg2MO.Text, "'", "''") & "'", oCNX)
            command.CommandText += " per_agrupacion2 = " & lIdAuxiliar
            If oA.Despues.Length > 0 Then oA.Despues += " + "
            oA.Despues += "Agrup2= " & lIdAuxiliar & ", " & cbAg2MO.Text & ", "
        End If

        'Ag3
        If cbAg3MO.Text.Length > 0 Then
            'Objetivo: esto deja embebidas TEXTBOX en el string del command.CommandText para poder comprobar si se va a hacer o no la operacion
            If command.CommandText.Length > 20 Then command.CommandText += ", "
            lIdAuxiliar = fBuscarID("select idagrupacion3 as id from Agrupacion3 where agrup3_descripcion = '" & Replace(cbAg3MO.Text, "'", "''") & "'", oCNX)
            command.CommandText += " per_agrupacion3 = " & lIdAuxiliar
            If oA.Despues.Length > 0 Then oA.Despues += " + "
            oA.Despues += "Agrup3= " & lIdAuxiliar & ", " & cbAg3MO.Text & ", "
        End If

        'fecha de alta
        If dtiFechaAltaMO.Text.Length > 0 Then
            ' An empty date picker has no text and is skipped, so the hire date is left unchanged.
            If command.CommandText.Length > 20 Then command.CommandText += ", "
            ' Written as an unquoted eight-digit number, year, month and day. Month 3 and day 7
            ' are padded to 03 and 07 so the digits always sort in date order.
            desde = Format(dtiFechaAltaMO.Value.Year, "0000") & Format(dtiFechaAltaMO.Value.Month, "00") & Format(dtiFechaAltaMO.Value.Day, "00")
            command.CommandText += " per_fecha_alta = " & desde
            If oA.Despues.Length > 0 Then oA.Despues += " + "
            oA.Despues += "F.Alta= " & dtiFechaAltaMO.Value.ToString & ", "
        End If

        'inicio de rotacion
        If dtiInicioRotacionMO.Text.Length > 0 Then
            If command.CommandText.Length > 20 Then command.CommandText += ", "
            ' Same eight-digit year, month, day layout as the hire date.
            desde = Format(dtiInicioRotacionMO.Value.Year, "0000") & Format(dtiInicioRotacionMO.Value.Month, "00") & Format(dtiInicioRotacionMO.Value.Day, "00")
            command.CommandText += " per_inicio_rotacion = " & desde
            If oA.Despues.Length > 0 Then oA.Despues += " + "
            oA.Despues += "IniRot= " & dtiInicioRotacionMO.Value.ToString & ", "
        End If


        'Una vez armada la estructura del command, armo el WHERE con los IDs de las personas
        'y si llego hasta aqui entonces hay al menos un dato en el COMMAndtext y hay dos o mas cosas en el WHERE
        'entonces armo el comando. Sino aviso que no seleccionaron nada, cancelo la carga del comando y dejo salir.
        'Si hubiera algo que cambiar, entonces armo la cadena de personas seleccionadas
        If ((optActivar.Checked = True Or optDesactivar.Checked = True) And (Me.chkExtrasMO.Checked = True Or Me.chkSIMO.Checked = True Or chkPyUMO.Checked = True)) Or cbAg1MO.Text.Length > 0 _
                                   Or cbAg2MO.Text.Length > 0 Or cbAg3MO.Text.Length > 0 Or cbCategoriaMO.Text.Length > 0 _
                                   Or cbHorarioMO.Text.Length > 0 Or dtiFechaAltaMO.Text.Length > 0 _
                                   Or dtiInicioRotacionMO.Text.Length > 0 Then

            ' The ids come from each checked item's text and are joined with ", ", so items 12 and
            ' 40 give "12, 40". At least one item is guaranteed by the check at the top.
            For i = 0 To lvPersonas.CheckedItems.Count - 1
                If i <> 0 Then sIDs += ", "
                sIDs += lvPersonas.CheckedItems(i).Text
            Next

            'Agrego el WHERE con las personas seleccionadas
            command.CommandText += " WHERE idPersona in (" & sIDs & ")"

            'Ahora si, como estan todos los datos en el command.CommandText, ejecuto el comando de update.
            command.ExecuteNonQuery()

            ' Appended after the UPDATE, so the audit is only written when ExecuteNonQuery did not
            ' throw.
            oA.Despues += ". ids Pers: " & sIDs
            'Grabo Auditoria
            fGrabarAuditoria(oA, oCNX, "Personas|Operaciones Masivas")
            MessageBox.Show("Tareas realizadas con exito!!.")

        Else
            MessageBox.Show("No seleciono ninguna opcion. Verifique")
        End If

        ' The list and panel are reset on both branches, including when no option was chosen.
        pSeleccionarPersona(False)

        pMostrarPersona()
        Me.panelMasOperaciones.Visible = False
        pHabilitarControles()
        Me.lvPersonas.Enabled = True
    End Sub

    Private Sub lblBorrarRostro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBorrarRostro.Click
        'Objetivo: limpiar el rostro de la persona de la base de datos
        Dim oCmd As New OleDb.OleDbCommand
        ' Cancel leaves the database untouched.
        If MessageBox.Show("Esta a punto de borrar el rostro de " & oPersona.Apellido & ", " & oPersona.Nombre _
                               & ". Debera voler a enrolar el rostro de la personas o descargarla desde algun registrador. Desea continuar?", "Limpiar huellas de la base de datos", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        Try
            'Comando de update
            oCmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            ' Both face columns are cleared together. The photo step sets them as a pair.
            oCmd.CommandText = "UPDATE personas SET per_tmpFace = null, per_lenFace = null where idpersona = " & oPersona.IDPersona
            ' Zero matched rows gives no message at all, neither success nor error.
            If oCmd.ExecuteNonQuery > 0 Then
                MessageBox.Show("Se ha borrado el ROSTRO con exito", "Borrado de Rostro", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If


        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al intentar limpiar el rostro de la base de datos. Error= " & ex.Message, "Rutina lblLimpiarRostro.click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub chkHuella_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHuella.CheckedChanged
        ' Picking fingerprints, cards or faces forces user info on. Unchecking any of them never
        ' clears it.
        If chkHuella.Checked Then Me.chkInfoUsuario.Checked = True
    End Sub
    Private Sub chkTarjetas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTarjetas.CheckedChanged
        If chkTarjetas.Checked Then Me.chkInfoUsuario.Checked = True
    End Sub

    Private Sub chkCaras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCaras.CheckedChanged
        If chkCaras.Checked Then Me.chkInfoUsuario.Checked = True
    End Sub


    Private Sub lvPersonas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvPersonas.SelectedIndexChanged
    End Sub


    ''' <summary>
    ''' Runs on every focus loss, so the text is rewritten even when the user did not edit it.
    ''' </summary>
    Private Sub txtVencimiento1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVencimiento1.LostFocus

        'programacion del enter
        txtVencimiento1.Text = fMascaraHora(txtVencimiento1.Text)
    End Sub

    Private Sub txtVencimiento2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVencimiento2.LostFocus

        'programacion del enter
        txtVencimiento2.Text = fMascaraHora(txtVencimiento2.Text)
    End Sub

    Private Sub pbCamara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCamara.Click
        'Este evento esta enganchado con la pestania ROSTRO
        Dim oOPF As New OpenFileDialog
        Dim oCmd As New OleDbCommand
        oOPF.Filter = "Archivos de imagen jpeg (*.jpg)|*.jpg| Todos los archivos (*.*)|*.*"

        oOPF.FilterIndex = 1
        ' If the dialog is cancelled, nothing changes, neither the picture nor the database.
        If oOPF.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Pongo la foto en el PictureBox
            pbCamara.ImageLocation = oOPF.FileName

            'Pongo en la clase oPersona que posee una foto asociada
            oPersona.CambioFoto = True

            'Iguslmente cargo los datos en la clase oPersona para utilizar los campos apropiadamente en otro lugar
            oPersona.iFaceLen = CInt(oPersona.IDPersona)

            ' Both face fields get the person's id, not image data. The chosen file is only
            ' displayed in the picture box.
            oPersona.sFaceTmp = CStr(oPersona.IDPersona)

            'Actualizo la base de datos con un comando update. Luego debera subirse al regisrador blometrico
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            oCmd.Connection = oCNX
            ' per_tmpface is written as quoted text and per_lenface as a number. This runs at
            ' once, outside any later save of the person.
            oCmd.CommandText = "UPDATE personas SET per_tmpface = '" & oPersona.sFaceTmp & "', per_lenface = " & oPersona.iFaceLen & " WHERE idpersona = " & oPersona.IDPersona
            oCmd.ExecuteNonQuery()

            MessageBox.Show("Se asocio la foto a la persona, despues de grabar puede subirla a los registradores biometricos Cronos VL", "Enrolar rostro", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


End Class
