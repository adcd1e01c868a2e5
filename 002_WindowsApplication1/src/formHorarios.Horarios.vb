' Shows, creates, edits, saves and deletes work schedules through one shared oHorario object and
' the OLE DB connection oCNX. Selecting a row in lvHorarios puts the form in view mode and calls
' pMostrarHorario, which reloads the record and fills the controls. pNuevoHorario and
' pEditarHorario set oHorario.Operacion to tNEW or tEDIT, and pGrabarHorario uses that value to
' choose insert or update. pGrabarHorario validates the screen, checks that code and description
' are not taken, writes the row, writes an audit entry if oHorario.Cambio is set, then reloads the
' list and returns to tVIEW. pBorrarHorario deletes the checked schedules, or the current one,
' with their jornada rows, but only those that no person references.
Partial Public Class formHorarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the id already held in oHorario and fetches the full record again, then turns the
    ''' stored one-letter or one-digit codes into the texts shown by the combos.
    ''' </summary>
    Private Sub pMostrarHorario()
        ' Replaces the whole object with the fresh lookup, so any values typed into oHorario but
        ' not saved are dropped here.
        oHorario = fBuscarDatosHorario(oHorario.idHorario, oCNX)
        txtID.Text = oHorario.idHorario
        txtCodigo.Text = oHorario.Codigo
        txtDescripcion.Text = oHorario.Descripcion
        ' Any Calculo value other than "P", including an empty one, is shown as "Total".
        If oHorario.Calculo = "P" Then
            cbCalculo.Text = "Parcial"
        Else
            cbCalculo.Text = "Total"
        End If
        ' "T" shows Teorica and "R" shows Real; any other code, empty included, falls through to
        ' "No descontar".
        If oHorario.PausaDdescontar = "T" Then
            cbPausaDescontar.Text = "Teorica"
        ElseIf oHorario.PausaDdescontar = "R" Then
            cbPausaDescontar.Text = "Real"
        Else
            cbPausaDescontar.Text = "No descontar"
        End If
        ' Codes 1 to 6 map to F.Partido, F.Corrido, F.Flexible, R.Partido, R.Corrido and
        ' R.Flexible. Any other code leaves cbTipo with the text of the previously shown schedule.
        If oHorario.Tipo = "2" Then
            cbTipo.Text = "F.Corrido"
        ElseIf oHorario.Tipo = "1" Then
            cbTipo.Text = "F.Partido"
        ElseIf oHorario.Tipo = "3" Then
            cbTipo.Text = "F.Flexible"
        ElseIf oHorario.Tipo = "5" Then
            cbTipo.Text = "R.Corrido"
        ElseIf oHorario.Tipo = "4" Then
            cbTipo.Text = "R.Partido"
        ElseIf oHorario.Tipo = "6" Then
            cbTipo.Text = "R.Flexible"
        End If
        txtHorasFijas.Text = fHoraIntStr(oHorario.HorasFijas)
        ' The box is ticked only for "S"; any other value leaves it unticked.
        chkPausaPagaExtras.Checked = (oHorario.PausaPagaExtras = "S")
        intTolE1.Value = oHorario.TolE1
        intTolE2.Value = oHorario.TolE2
        intTolS1.Value = oHorario.TolS1
        intTolS2.Value = oHorario.TolS2
        ' The jornadas list is filled from the object just reloaded, so it always matches the
        ' record on screen.
        pCargarJornadas(oHorario, lvJornadas)
    End Sub

    ''' <summary>
    ''' Prepares the form for an insert: the controls are cleared and editing is turned on.
    ''' </summary>
    Private Sub pNuevoHorario()

        pInhabilitarControles()
        pHabilitarControlesEdicion()
        btnNuevo.Enabled = False
        pLimpiarControles()
        ' tNEW makes pGrabarHorario take the insert branch and run the duplicate checks without
        ' excluding an id; -1 marks a schedule that has no row yet.
        oHorario.Operacion = tNEW 'Alta
        oHorario.idHorario = -1
        lvJornadas.Items.Clear()
        ' An exception from clearing the jornadas collection is ignored, so the form still ends up
        ' in new mode.
        Try
            oHorario.Jornadas.Clear()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' bMostrarResultado only decides whether a success message box appears. Error messages are
    ''' shown whichever value is passed.
    ''' </summary>
    Private Sub pGrabarHorario(ByVal bMostrarResultado As Boolean)

        Dim oCmd As New OleDb.OleDbCommand
        Dim drH As OleDb.OleDbDataReader
        Dim oAuditoria As New cAuditoria
        Dim bBien As Boolean = False

        ' tVIEW means neither New nor Edit was started, so the method leaves before validating or
        ' writing anything.
        If oHorario.Operacion = tVIEW Then
            MessageBox.Show("No ha editado ningun horario", "Inoformacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Horarios"
        ' The "before" snapshot is taken while oHorario still holds the stored values, because
        ' pAsignarDatosPantalla only copies the screen into it further down. For an insert it is
        ' blanked later.
        oAuditoria.Antes = "Des: " & oHorario.Descripcion & ", Cod: " & oHorario.Codigo & ", Tip: " & oHorario.Tipo & ", TE1: " & oHorario.TolE1 & ", TS1: " & oHorario.TolS1 & ", TE2: " & oHorario.TolE2 & ", TS2: " & oHorario.TolS2 & ", PPE: " & oHorario.PausaPagaExtras & ", DPa: " & oHorario.PausaDdescontar & ", Cal: " & oHorario.Calculo & ", H.Fij: " & oHorario.HorasFijas
        ' When validation fails, the method does nothing more: the form stays in edit mode with
        ' the entered values.
        If fValidarDatosPantalla() Then

            ' An update excludes its own id, so keeping the same code does not count as a clash.
            ' fBuscarID returning more than -1 is treated as "another row found". Doubling quotes
            ' keeps a value such as O'Neil inside the SQL literal as O''Neil.
            If oHorario.Operacion = tEDIT Then ' solo valido si modificacion 
                If fBuscarID("select idhorario as id from horarios where hor_codigo = '" & Replace(txtCodigo.Text, "'", "''") & "' and not idhorario = " & oHorario.idHorario, oCNX) > -1 Then
                    MessageBox.Show("El codigo ya esta asignado a otro horario. Reingrese", "pGrabarHorario - validacion codigo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtCodigo.Select()
                    Exit Sub
                End If
                If fBuscarID("select idhorario as id from horarios where hor_descripcion  = '" & Replace(txtDescripcion.Text, "'", "''") & "' and not idhorario = " & oHorario.idHorario, oCNX) > -1 Then
                    MessageBox.Show("La descripcion ya esta asignada a otro horario. Reingrese", "pGrabarHorario - validacion descripcion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDescripcion.Select()
                    Exit Sub
                End If
            ElseIf oHorario.Operacion = tNEW Then ' solo valido si alta 
                If fBuscarID("select idhorario as id from horarios where hor_codigo = '" & Replace(txtCodigo.Text, "'", "''") & "'", oCNX) > -1 Then
                    MessageBox.Show("El codigo ya esta asignado a otro horario. Reingrese", "pGrabarHorario - validacion codigo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtCodigo.Select()
                    Exit Sub
                End If
                If fBuscarID("select idhorario as id from horarios where hor_descripcion  = '" & Replace(txtDescripcion.Text, "'", "''") & "'", oCNX) > -1 Then
                    MessageBox.Show("La descripcion ya esta asignada a otro horario. Reingrese", "pGrabarHorario - validacion descripcion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDescripcion.Select()
                    Exit Sub
                End If
            End If

            ' Must run before the "after" snapshot and before the SQL is built, since both read
            ' the values from oHorario.
            pAsignarDatosPantalla()
            oAuditoria.Despues = "Des: " & oHorario.Descripcion & ", Cod: " & oHorario.Codigo & ", Tip: " & oHorario.Tipo & ", TE1: " & oHorario.TolE1 & ", TS1: " & oHorario.TolS1 & ", TE2: " & oHorario.TolE2 & ", TS2: " & oHorario.TolS2 & ", PPE: " & oHorario.PausaPagaExtras & ", DPa: " & oHorario.PausaDdescontar & ", Cal: " & oHorario.Calculo & ", H.Fij: " & oHorario.HorasFijas
            ' tVIEW was rejected above, so any Operacion other than tEDIT takes the insert branch.
            If oHorario.Operacion = tEDIT Then ' edicion
                oAuditoria.Operacion = "Edicion"
                oCmd.CommandText = "update horarios set " & _
                                  " hor_codigo = '" & Replace(oHorario.Codigo, "'", "''") & "'" & _
                                  ", hor_descripcion = '" & Replace(oHorario.Descripcion, "'", "''") & "'" & _
                                  ", hor_calculo = '" & Replace(oHorario.Calculo, "'", "''") & "'" & _
                                  ", hor_tipo = '" & Replace(oHorario.Tipo, "'", "''") & "'" & _
                                  ", hor_tole1 = " & oHorario.TolE1 & _
                                  ", hor_tols1 = " & oHorario.TolS1 & _
                                  ", hor_tole2 = " & oHorario.TolE2 & _
                                  ", hor_tols2 = " & oHorario.TolS2 & _
                                  ", hor_pausa_descontar = '" & Replace(oHorario.PausaDdescontar, "'", "''") & "'" & _
                                  ", hor_pausa_paga_extra = '" & Replace(oHorario.PausaPagaExtras, "'", "''") & "'" & _
                                  ", hor_horasfijas = " & oHorario.HorasFijas & _
                                  " where idhorario = " & oHorario.idHorario
                Try
                    oCmd.Connection = oCNX
                    ' The connection is opened only if it is closed, and it is not closed
                    ' afterwards, so later calls reuse it.
                    If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                    oCmd.ExecuteNonQuery()
                    If bMostrarResultado Then MessageBox.Show("Se han actualizado con exito los datos del horario.", "Alta de horario", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    bBien = True
                Catch ex As Exception
                    ' After showing the error and the SQL text, the method exits without reloading
                    ' the list, so the form stays in edit mode.
                    MessageBox.Show("Error en la actualizacion de horario = " & ex.Message)
                    MessageBox.Show(oCmd.CommandText)
                    Exit Sub
                End Try
            Else 'Alta
                oAuditoria.Operacion = "Alta"
                oAuditoria.Antes = ""
                ' The column list puts tole1 and tole2 before tols1 and tols2, and the values
                ' below follow that same order.
                oCmd.CommandText = "insert into horarios " & _
                                   "(hor_codigo, " & _
                                   "hor_descripcion, " & _
                                   "hor_calculo, " & _
                                   "hor_tipo, " & _
                                   "hor_tole1, " & _
                                   "hor_tole2, " & _
                                   "hor_tols1, " & _
                                   "hor_tols2, " & _
                                   "hor_pausa_descontar, " & _
                                   "hor_pausa_paga_extra, " & _
                                   "hor_horasfijas) " & _
                                   "values " & _
                                   "('" & Replace(oHorario.Codigo, "'", "''") & "'," & _
                                   "'" & Replace(oHorario.Descripcion, "'", "''") & "'," & _
                                   "'" & Replace(oHorario.Calculo, "'", "''") & "'," & _
                                   "'" & Replace(oHorario.Tipo, "'", "''") & "'," & _
                                   oHorario.TolE1 & "," & _
                                   oHorario.TolE2 & "," & _
                                   oHorario.TolS1 & "," & _
                                   oHorario.TolS2 & "," & _
                                   "'" & Replace(oHorario.PausaDdescontar, "'", "''") & "'," & _
                                   "'" & Replace(oHorario.PausaPagaExtras, "'", "''") & "'," & _
                                   oHorario.HorasFijas & _
                                   ")"
                Try
                    oCmd.Connection = oCNX
                    If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                    oCmd.ExecuteNonQuery()
                    bBien = True
                    If bMostrarResultado Then MessageBox.Show("Se ha realizado con exito el alta del horario.", "Alta de horario", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The new id is found by searching again on the code, which the duplicate
                    ' check above has kept unique. The loop keeps the id of the last row read; if
                    ' no row comes back, idHorario stays -1.
                    oCmd.CommandText = "select idhorario from horarios where hor_codigo = '" & Replace(oHorario.Codigo, "'", "''") & "'"
                    drH = oCmd.ExecuteReader
                    While drH.Read
                        oHorario.idHorario = drH("idhorario")
                    End While
                    drH.Close()
                Catch ex As Exception
                    MessageBox.Show("No se ha podido realizar el alta del horario. Error:" & ex.Message & ". cmd= " & oCmd.CommandText, "Alta de horario", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End Try
            End If
            ' The audit entry is written only after a successful write and only if Cambio is set.
            ' In this form only the description and type handlers set Cambio, so a change to other
            ' fields alone writes no audit entry.
            If bBien And oHorario.Cambio Then
                fGrabarAuditoria(oAuditoria, oCNX, "pGrabarHorario")
                oHorario.Cambio = False
            End If
            ' The list is reloaded sorted by description and a schedule is selected again. The
            ' detail panel is refreshed only when the list is not empty.
            pCargarHorarios("select * from horarios order by hor_descripcion", lvHorarios)
            pSeleccionarHorario(False)
            If lvHorarios.Items.Count > 0 Then pMostrarHorario()
            pInhabilitarControles()
            pHabilitarControles()
            ' Back to view mode, so pressing save again without editing only shows the "no edit"
            ' message.
            oHorario.Operacion = tVIEW
        End If
    End Sub

    ''' <summary>
    ''' Uses batch mode when more than one row is checked; otherwise it deletes the schedule
    ''' currently held in oHorario. The audit entry uses an empty "after" value, since nothing
    ''' remains after a delete.
    ''' </summary>
    Private Sub pBorrarHorario()

        Dim oCmd As New OleDb.OleDbCommand
        Dim nBorrados, i, borrados As Integer
        Dim bFin As Boolean
        Dim oAuditoria As New cAuditoria
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Horarios"
        oAuditoria.Operacion = "Baja"
        oAuditoria.Despues = ""
        Dim sInuso As String = ""
        If lvHorarios.CheckedIndices.Count > 1 Then
            If MessageBox.Show("Hay mas de un  horario seleccionado. Realmente desdea eliminarlos a todos?", "Baja de registrador", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            i = 0
            borrados = 0
            bFin = False
            ' i advances only when the item at i is kept. Removing an item moves the next one into
            ' slot i. Example: with A and B checked and C not, A is deleted at 0, B moves to 0 and
            ' is deleted, C at 0 gives i=1, which is more than Count-1=0, and the loop ends.
            While Not bFin
                If lvHorarios.Items(i).Checked Then
                    ' Each checked row overwrites the shared oHorario from the list columns, so
                    ' after the loop oHorario holds the last checked schedule, not the one on
                    ' screen.
                    oHorario.idHorario = lvHorarios.Items(i).Text
                    oHorario.Codigo = lvHorarios.Items(i).SubItems(1).Text
                    oHorario.Descripcion = lvHorarios.Items(i).SubItems(2).Text
                    oHorario.Tipo = lvHorarios.Items(i).SubItems(3).Text

                    ' Any person whose per_horario equals this id blocks the delete. The
                    ' description is added to sInuso so one summary can be shown at the end.
                    If fBuscarID("select per_horario as id from personas where per_horario = " & oHorario.idHorario, oCNX) < 0 Then
                        Try
                            nBorrados = 0
                            oAuditoria.Antes = "Des: " & oHorario.Descripcion & ", Cod: " & oHorario.Codigo & ", Tip: " & oHorario.Tipo
                            oCmd.CommandText = "delete from  horarios where idhorario = " & oHorario.idHorario
                            oCmd.Connection = oCNX
                            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                            ' Jornada rows are deleted only when the schedule row was really
                            ' removed. nBorrados counts how many of the three jornada tables lost
                            ' rows, so it is between 0 and 3.
                            If oCmd.ExecuteNonQuery > 0 Then
                                borrados += 1
                                oCmd.CommandText = "delete from jornadas_partidas where jor_idhorario  = " & oHorario.idHorario
                                If oCmd.ExecuteNonQuery > 0 Then
                                    nBorrados += 1
                                End If
                                oCmd.CommandText = "delete from jornadas_corridas where jor_idhorario  = " & oHorario.idHorario
                                If oCmd.ExecuteNonQuery > 0 Then
                                    nBorrados += 1
                                End If
                                oCmd.CommandText = "delete from jornadas_flexibles where jor_idhorario  = " & oHorario.idHorario
                                If oCmd.ExecuteNonQuery > 0 Then
                                    nBorrados += 1
                                End If
                                If nBorrados > 0 Then MessageBox.Show("Se ha eliminado el horario y sus " & nBorrados & " jornadas con exito")
                                lvHorarios.Items(i).Remove()
                                fGrabarAuditoria(oAuditoria, oCNX, "pBorrarHorario")
                            Else
                                ' No row was deleted, so the item stays in the list and the index
                                ' moves past it.
                                i += 1
                            End If

                        Catch ex As Exception
                            MessageBox.Show("Error al eliminar el horario = " & ex.Message)
                            MessageBox.Show(oCmd.CommandText)
                            ' On an error the item is skipped, so one failing schedule does not
                            ' stop the others from being deleted.
                            i += 1
                        End Try
                    Else
                        sInuso &= " - " & oHorario.Descripcion
                        i += 1
                    End If
                Else
                    i += 1
                End If
                ' Checked after every step, so the loop also ends when the deletes have emptied
                ' the list (Count-1 = -1).
                If i > lvHorarios.Items.Count - 1 Then bFin = True
            End While
            If borrados > 0 Then
                MessageBox.Show("Se han eliminado " & borrados & " horarios de los seleccionados.", "Depuracion de horarios", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Each in-use entry adds a " - " prefix, so a length above 1 means at least one
            ' schedule was skipped.
            If sInuso.Length > 1 Then
                MessageBox.Show("Los siguientes horarios no se borraron por que estan en uso: " & sInuso, "Depuracion de horarios", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            'si es solo el seleccionado
        Else
            ' Also runs when one row or none is checked. It acts on oHorario as last loaded, not
            ' on the checked row.
            If MessageBox.Show("Esta seguro que desea borrar el horario " & oHorario.Descripcion & "?", "Confirmacion de borrado", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If fBuscarID("select per_horario as id from personas where per_horario = " & oHorario.idHorario, oCNX) < 0 Then
                    Try
                        nBorrados = 0
                        oAuditoria.Antes = "Des: " & oHorario.Descripcion & ", Cod: " & oHorario.Codigo & ", Tip: " & oHorario.Tipo
                        oCmd.CommandText = "delete from  horarios where idhorario = " & oHorario.idHorario
                        oCmd.Connection = oCNX
                        If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                        oCmd.ExecuteNonQuery()
                        ' The audit entry is written right after the schedule delete, without
                        ' checking how many rows were affected, and before the jornada tables are
                        ' cleared.
                        fGrabarAuditoria(oAuditoria, oCNX, "pBorrarHorario")
                        oCmd.CommandText = "delete from jornadas_partidas where jor_idhorario  = " & oHorario.idHorario
                        If oCmd.ExecuteNonQuery > 0 Then nBorrados += 1
                        oCmd.CommandText = "delete from jornadas_corridas where jor_idhorario  = " & oHorario.idHorario
                        If oCmd.ExecuteNonQuery > 0 Then nBorrados += 1
                        oCmd.CommandText = "delete from jornadas_flexibles where jor_idhorario  = " & oHorario.idHorario
                        If oCmd.ExecuteNonQuery > 0 Then nBorrados += 1
                        If nBorrados > 0 Then MessageBox.Show("Se ha eliminado el horario y sus " & nBorrados & " jornadas con exito")
                    Catch ex As Exception
                        MessageBox.Show("Error al eliminar el horario = " & ex.Message)

                    End Try
                Else
                    MessageBox.Show("No se puede borrar el horario " & oHorario.Descripcion & " por que esta siendo utilizado por algun empleado.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
        ' Runs in every case, including a cancelled confirmation, and resets the form to view
        ' mode.
        pCargarHorarios("select * from horarios order by hor_descripcion", lvHorarios)
        pSeleccionarHorario(True)
        If lvHorarios.Items.Count > 0 Then pMostrarHorario()
        oHorario.Operacion = tVIEW
    End Sub

    ''' <summary>
    ''' Resetting Cambio means only changes made after entering edit mode cause an audit entry on
    ''' save.
    ''' </summary>
    Private Sub pEditarHorario()
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        oHorario.Operacion = tEDIT
        oHorario.Cambio = False
    End Sub

    ''' <summary>
    ''' Checks every rule instead of stopping at the first failure, so the user can see several
    ''' messages; false is returned if any rule failed.
    ''' </summary>
    Private Function fValidarDatosPantalla() As Boolean
        Dim myReturn As Boolean = True
        If txtCodigo.Text.Length <= 0 Then
            MessageBox.Show("Debe completar el codigo de horario.", "Grabacion de horario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCodigo.Select()
            myReturn = False
        End If
        If txtCodigo.Text.Length > 12 Then
            MessageBox.Show("El codigo no puede tener mas de 12 caracteres. Reingrese", "Grabacion de horario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCodigo.Select()
            myReturn = False
        End If
        If txtDescripcion.Text.Length <= 0 Then
            MessageBox.Show("Debe completar la descripcion del horario.", "Grabacion de horario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescripcion.Select()
            myReturn = False
        End If
        ' "Elija" is the combo's unselected text; saving with it would leave no type code for
        ' pAsignarDatosPantalla to map.
        If cbTipo.Text = "Elija" Then
            MessageBox.Show("Debe elegir el tipo de horario", "Grabacion de horario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cbTipo.Select()
            myReturn = False
        End If

        Return myReturn
    End Function

    ''' <summary>
    ''' Reruns the query from the database with the current search filter, sorted by the clicked
    ''' column: 0 by id, 1 by code, 2 by description. Other columns do nothing.
    ''' </summary>
    Private Sub lvHorarios_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvHorarios.ColumnClick
        If e.Column = 0 Or e.Column = 1 Or e.Column = 2 Then
            Dim sSql As String = "select * from horarios"
            ' An unknown cbBuscar value adds no filter, so every schedule is loaded.
            If cbBuscar.Text = "Descripcion" Then
                sSql &= " where hor_descripcion like '%" & Replace(txtDato.Text, "'", "''") & "%'"

            ElseIf cbBuscar.Text = "Codigo" Then
                sSql &= " where hor_codigo like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscar.Text = "ID" Then
                ' Val turns text that is not numeric into 0, so typing "abc" searches for id 0.
                sSql &= " where idhorario = " & Val(txtDato.Text)
            End If
            If e.Column = 0 Then
                sSql &= " order by idhorario"
            ElseIf e.Column = 2 Then
                sSql &= " order by hor_descripcion"
            ElseIf e.Column = 1 Then
                sSql &= " order by hor_codigo"
            End If

            pCargarHorarios(sSql, lvHorarios)
        End If
    End Sub

    ''' <summary>
    ''' A double click only switches to edit mode for the schedule already shown by the selection
    ''' handler.
    ''' </summary>
    Private Sub lvHorarios_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvHorarios.MouseDoubleClick
        pEditarHorario()
    End Sub

    Private Sub lvHorarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvHorarios.SelectedIndexChanged
        ' Changing the selection drops any edit in progress without saving it and shows the newly
        ' selected record.
        oHorario.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarHorario(True)
        pMostrarHorario()
    End Sub

    ''' <summary>
    ''' Only the description text marks the record as changed; edits to the code box alone do not.
    ''' </summary>
    Private Sub txtDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        oHorario.Cambio = True
    End Sub

    ''' <summary>
    ''' Partido shows the second entry/exit tolerance pair and hides the pause controls. Corrido
    ''' hides the second pair and shows the pause-discount combo. Flexible only swaps panels, so
    ''' tolerance and pause controls keep their last visibility.
    ''' </summary>
    Private Sub cbTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTipo.SelectedIndexChanged
        If cbTipo.Text = "F.Partido" Or cbTipo.Text = "R.Partido" Then ''PARTIDO'''''''
            panelFlexible.Visible = False
            panelPartido.Visible = True
            lblTolE2.Visible = True
            lblTolS2.Visible = True
            intTolE2.Visible = True
            intTolS2.Visible = True
            lblPausaDescontar.Visible = False
            chkPausaPagaExtras.Visible = False
            cbPausaDescontar.Visible = False
        ElseIf cbTipo.Text = "F.Corrido" Or cbTipo.Text = "R.Corrido" Then '''CORRIDO'''''''
            panelFlexible.Visible = False
            panelPartido.Visible = True
            lblTolE2.Visible = False
            lblTolS2.Visible = False
            intTolE2.Visible = False
            intTolS2.Visible = False
            lblPausaDescontar.Visible = True
            chkPausaPagaExtras.Visible = False
            cbPausaDescontar.Visible = True
        ElseIf cbTipo.Text = "F.Flexible" Or cbTipo.Text = "R.Flexible" Then '''FLEXIBLE'''''''
            panelFlexible.Visible = True
            panelPartido.Visible = False
        End If
        ' Set for any selection change, even one that matches no type group, so the next save
        ' writes an audit entry.
        oHorario.Cambio = True
    End Sub

End Class
