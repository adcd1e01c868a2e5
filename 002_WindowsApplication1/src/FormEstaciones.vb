' Maintains the list of stations and the recorders assigned to each one. It lists stations, shows
' the selected station's recorders, and creates, edits and deletes stations. General.oEstacion is
' the shared current-station record: selecting a row copies that row into it, pMostrarEstacion
' displays it, and saving or deleting reads it, so selection has to run before display or save.
' Saving writes the station through General helpers, then reassigns recorders in the registradores
' table and writes audit records. The form then reloads its list and the main form's station
' combo. Every state change first disables all controls and then re-enables the set allowed by the
' user's permission.
Imports System.Data.OleDb
Public Class FormEstaciones
    Private Sub FormEstaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the combo with recorder descriptions; btnAgregar_Click later turns the chosen text
        ' back into an ID by looking up that description.
        General.pCargarComboTS("select rel_descripcion as descripcion from registradores order by rel_descripcion", cbRegistradores, General.oCNX)

        'Cargamos la lista de estaciones
        General.pCargarEstaciones("select * from estaciones order by est_descripcion", lvEstaciones)

        'si hay estaciones; seleccionamos la primera de oficio
        If lvEstaciones.Items.Count > 0 Then
            ' At load there may be no focused item; reading FocusedItem.Index then throws
            ' NullReferenceException, which pSeleccionarEstacion swallows, leaving index 0, so the
            ' first row is taken.
            pSeleccionarEstacion(True) 'selecciona la primer esataci y carga los datos asociados
            pMostrarEstacion() 'carga el resto de los datos
        Else    'no hay estaciones cargadas
            ' -1 marks "no current station"; pGrabarEstacion only clears recorder assignments when
            ' the ID is positive.
            General.oEstacion.IDEstacion = -1
        End If

        ' Always called in this order: first lock everything, then unlock what view mode and the
        ' user's permission allow.
        pInhabilitarControles()
        pHabilitarControles()
    End Sub
    ''' <summary>
    ''' Disables every editing control on the form, the tsm menu items and the ctsm context-menu
    ''' items; callers follow it with one of the two enabling routines.
    ''' </summary>
    Public Sub pInhabilitarControles()
        txtID.Enabled = False
        PanelDatos.Enabled = False
        btnCancelar.Enabled = False
        btnGrabar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        tsmNuevo.Enabled = False
        tsmBorrar.Enabled = False
        tsmEditar.Enabled = False
        tsmGrabar.Enabled = False
        tsmCancelar.Enabled = False

        ctsmNuevo.Enabled = False
        ctsmBorrar.Enabled = False
        ctsmEditar.Enabled = False
        ctsmGrabar.Enabled = False
        ctsmCancelar.Enabled = False

    End Sub
    ''' <summary>
    ''' Edit mode: only the data panel, Save and Cancel are enabled, and only for users whose
    ''' PermisoEstaciones equals pABM. New, Delete and Edit stay disabled, so another operation
    ''' cannot start while one is open.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        If General.oUsuarioLogueado.PermisoEstaciones = pABM Then
            PanelDatos.Enabled = True
            btnCancelar.Enabled = True
            btnGrabar.Enabled = True
            tsmGrabar.Enabled = True
            tsmCancelar.Enabled = True

            ctsmGrabar.Enabled = True
            ctsmCancelar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' View mode: New, Delete and Edit are enabled only for pABM users. Focus returns to the
    ''' station list whatever the permission.
    ''' </summary>
    Private Sub pHabilitarControles()
        If General.oUsuarioLogueado.PermisoEstaciones = pABM Then
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            tsmNuevo.Enabled = True
            tsmBorrar.Enabled = True
            tsmEditar.Enabled = True

            ctsmNuevo.Enabled = True
            ctsmBorrar.Enabled = True
            ctsmEditar.Enabled = True
            ctsmCancelar.Enabled = True
        End If
        lvEstaciones.Select()
    End Sub
    ''' <summary>
    ''' Copies one list row into oEstacion, reading column 0 as the ID and column 1 as the
    ''' description. With True it uses the focused row. With False it searches for the row whose ID
    ''' equals oEstacion.IDEstacion; for IDs 3, 7 and 9 and a current ID of 7 that gives index 1. If
    ''' nothing matches, or FocusedItem is Nothing, i stays 0 and the first row is used. On an empty
    ''' list oEstacion is left untouched.
    ''' </summary>
    Public Sub pSeleccionarEstacion(ByVal bItmFocused As Boolean)
        Dim i As Integer = 0
        Dim j As Integer
        If lvEstaciones.Items.Count > 0 Then
            Try
                If bItmFocused Then
                    i = lvEstaciones.FocusedItem.Index
                Else
                    For j = 0 To lvEstaciones.Items.Count - 1
                        ' The ID column is compared as a number against the current ID.
                        If CDbl(lvEstaciones.Items.Item(j).Text) = General.oEstacion.IDEstacion Then
                            i = lvEstaciones.Items.Item(j).Index
                            ' Setting Selected on the matching row can raise
                            ' lvEstaciones_SelectedIndexChanged, which reloads the detail from the
                            ' focused row.
                            lvEstaciones.Items(j).Selected = True    'la marco
                        End If
                    Next j
                End If
            Catch ex As NullReferenceException
            End Try
            ' Runs even after a swallowed exception; i is at least 0 and the list is non-empty
            ' here, so the index is always valid.
            General.oEstacion.IDEstacion = CLng(lvEstaciones.Items(i).Text)
            General.oEstacion.Descripcion = lvEstaciones.Items(i).SubItems(1).Text
        End If

    End Sub
    Public Sub pMostrarEstacion()
        txtID.Text = General.oEstacion.IDEstacion
        txtDescripcion.Text = General.oEstacion.Descripcion
        ' Shows the recorders whose rel_estacion holds the current station ID, which is how the
        ' assignment is stored.
        pCargarRegistradoresEstacion("select idreloj, rel_descripcion from registradores where rel_estacion = " & General.oEstacion.IDEstacion, General.oCNX, lvRegistradores)
    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch, clearing both items and columns. The query must return
    ''' idreloj and rel_descripcion. The shared connection is opened if closed and left open for
    ''' later callers.
    ''' </summary>
    Public Sub pCargarRegistradoresEstacion(ByVal sComando As String, ByVal ocnx As OleDb.OleDbConnection, ByVal oLista As ListView)
        Dim i As Integer
        Dim oReader As OleDbDataReader = Nothing
        Dim oCommand As New OleDbCommand
        oLista.Items.Clear()
        oLista.Columns.Clear()
        oLista.Columns.Add("ID", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 200, HorizontalAlignment.Left)
        oLista.View = View.Details
        oCommand.Connection = ocnx
        'Try to open database and read information.
        Try
            ' On any failure the reader is closed and the command text is shown. Rows read before
            ' the error stay in the list.
            If ocnx.State = ConnectionState.Closed Then ocnx.Open()
            oCommand.CommandText = sComando
            oReader = oCommand.ExecuteReader

            i = 0
            While oReader.Read
                Dim oListItem As New ListViewItem
                oListItem.Text = oReader.Item("idreloj")
                oListItem.SubItems.Add(oReader.Item("rel_descripcion"))
                ' i counts rows from 0, and the rows for which Funciones.fEsImpar(i) is true get a
                ' gray background on both columns, striping the list.
                If Funciones.fEsImpar(i) Then
                    oListItem.BackColor = Color.LightGray
                    oListItem.SubItems(1).BackColor = Color.LightGray
                End If
                oLista.Items.Add(oListItem)
                i += 1
            End While
            oReader.Close()
        Catch ex As Exception
            If oReader IsNot Nothing Then oReader.Close()
            MessageBox.Show("Error = " & ex.Message & ". comando = " & sComando, "Rutina pCargarRegistradoresEStacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        pNuevaEstacion()
    End Sub
    ''' <summary>
    ''' New mode: ID -1 keeps the save step from clearing any existing station's recorders. The
    ''' fields are cleared for typing.
    ''' </summary>
    Public Sub pNuevaEstacion()
        General.oEstacion.Operacion = tNEW
        General.oEstacion.IDEstacion = -1
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        pLimpiarEstacion()
    End Sub
    Public Sub pLimpiarEstacion()
        txtID.Text = ""
        txtDescripcion.Text = ""
        lvRegistradores.Items.Clear()
    End Sub
    Private Sub lvEstaciones_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvEstaciones.MouseDoubleClick
        pEditarEstacion()
    End Sub
    ''' <summary>
    ''' Edit mode works on whatever station is already displayed; nothing is reloaded. Cambio is
    ''' reset to False.
    ''' </summary>
    Private Sub pEditarEstacion()
        General.oEstacion.Operacion = tEDIT
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        General.oEstacion.Cambio = False
    End Sub

    ''' <summary>
    ''' Any selection change loads that station and returns to view mode; an edit or new entry in
    ''' progress is abandoned without a prompt.
    ''' </summary>
    Private Sub lvEstaciones_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvEstaciones.SelectedIndexChanged
        pSeleccionarEstacion(True)
        pInhabilitarControles()
        pHabilitarControles()
        General.oEstacion.Operacion = tVIEW
        pMostrarEstacion()
    End Sub

    ''' <summary>
    ''' Adds the combo's recorder to the on-screen list only. The database changes when the station
    ''' is saved.
    ''' </summary>
    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        Dim ID As Long
        Dim itm As New ListViewItem

        'verificamos que el registrador no este en la lista
        ID = General.fBuscarID("select idreloj as ID from registradores where rel_descripcion = '" & Replace(cbRegistradores.Text, "'", "''") & "'", General.oCNX)
        ' fBuscarID returning -1 means no recorder has that description, and nothing is added.
        ' Only the registradores table is consulted, not the rows already in lvRegistradores.
        ' Single quotes are doubled above so a description containing an apostrophe still fits the
        ' SQL literal.
        If ID <> -1 Then    'esta en la tabla
            itm.Text = ID
            itm.SubItems.Add(cbRegistradores.Text)
            lvRegistradores.Items.Add(itm)
        End If

    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        pGrabarEstacion()
    End Sub
    ''' <summary>
    ''' Saves in stages. It checks the description, creates or edits the station row, and, only if
    ''' that returned 0, reassigns recorders and writes audit records. It then reloads the list,
    ''' reselects the saved station by ID and refreshes the main form's combo.
    ''' </summary>
    Public Sub pGrabarEstacion()

        Dim ID As Integer
        Dim oComm As New OleDbCommand
        Dim i As Integer
        Dim oAudit As New cAuditoria
        oAudit.Usuario = oUsuarioLogueado.id
        oAudit.Fecha = Now
        oAudit.Funcion = "Estaciones"
        ' The "before" text is captured before the description is overwritten from the text box.
        oAudit.Antes = "id: " & oEstacion.IDEstacion & "; Desc: " & oEstacion.Descripcion

        'Verificamos si lo ingresado es correcto
        If txtDescripcion.Text.Length <= 0 Then
            MessageBox.Show("Debe escribir la descripcion de la estacion")
            txtDescripcion.Select()
            Exit Sub
        End If
        oEstacion.Descripcion = txtDescripcion.Text
        oAudit.Despues = "id: " & oEstacion.IDEstacion & "; Desc: " & oEstacion.Descripcion

        If oEstacion.Operacion = tNEW Then    'alta
            oAudit.Operacion = "Alta"
            oAudit.Antes = ""
            ID = General.fAltaEstacion(General.oCNX, oEstacion)
            ' 0 means success. Codes other than 0 and eDESCONOCIDO show no message, but they still
            ' skip the recorder step and the reload below.
            If ID = 0 Then    'alta correcta
                frmPrincipal.cbEstaciones.Items.Add(oEstacion.Descripcion)
            Else
                If ID = eDESCONOCIDO Then
                    MessageBox.Show("error desconocido")
                End If
            End If
        ElseIf oEstacion.Operacion = tEDIT Then 'edicion
            oAudit.Operacion = "Edicion"
            ID = General.fEditarEstacion(General.oCNX, oEstacion)
            If ID <> 0 Then
                If ID = eDESCONOCIDO Then  'no pudo actualizar
                    MessageBox.Show("La estacion no se pudo actualizar debido a un problema desconocido.", "Edicion de novedad.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

        If ID = 0 Then    'alta o modificacion correcta; grabamos los registradores
            oComm.Connection = oCNX
            Try
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                General.fGrabarAuditoria(oAudit, oCNX, "pGrabarEStacon (estacion)")

                'actualizamos los registrodores (poniendoles -1 a la estacion existente)
                If General.oEstacion.IDEstacion > 0 Then
                    oComm.CommandText = "update registradores set rel_estacion = -1 where rel_estacion = " & General.oEstacion.IDEstacion
                    oComm.ExecuteNonQuery()
                End If

                'actualizamos la tabla con la estacion asignada a los regitradores
                oAudit.Despues = "Relojes: "
                oAudit.Antes = ""
                ' Each recorder description is appended to the audit text followed by "; ".
                For i = 0 To lvRegistradores.Items.Count - 1
                    oComm.CommandText = "update registradores set rel_estacion = " & General.oEstacion.IDEstacion & " where idreloj = " & lvRegistradores.Items.Item(i).Text
                    oComm.ExecuteNonQuery()
                    oAudit.Despues &= lvRegistradores.Items.Item(i).SubItems(1).Text & "; "
                    ' Audit text is flushed in pieces. When it reaches 237 characters, "..." is
                    ' added, a record is written, and the text restarts as "     >>> " (9
                    ' characters). For example, at 230 characters, appending a 10-character name
                    ' plus "; " gives 242, so a record is written.
                    If oAudit.Despues.Length >= 237 Then
                        oAudit.Despues &= "..."
                        General.fGrabarAuditoria(oAudit, oCNX, "pGrabarEStacon (registradores)")
                        oAudit.Despues = "     >>> "
                    End If
                Next i
                ' "Relojes: " and "     >>> " are both 9 characters, so more than 9 means names
                ' were added since the last write. With no recorders at all, no record is written.
                If oAudit.Despues.Length > 9 Then General.fGrabarAuditoria(oAudit, oCNX, "pGrabarEStacon (registradores ult)")
            Catch ex As Exception
                ' Shows the failing SQL and sets eDESCONOCIDO, which skips the reload. No
                ' transaction is used, so updates that ran before the failure remain.
                MessageBox.Show(ex.Message & " cmd: " & oComm.CommandText, "Rutina pGrabarEstacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ID = eDESCONOCIDO
            End Try

        End If

        If ID = 0 Then    'alta o modificacion correcta
            Call General.pCargarEstaciones("select * from estaciones order by est_descripcion", lvEstaciones)
            ' False mode finds the saved station by the ID in oEstacion rather than trusting the
            ' focused row, which changed with the reload.
            pSeleccionarEstacion(False)
            pMostrarEstacion()
            pInhabilitarControles()
            pHabilitarControles()
            Call General.pCargarCombo("select est_descripcion as descripcion from estaciones order by est_descripcion asc", frmPrincipal.cbEstaciones, General.oCNX)
            ' The main form's combo is set to the configured station from oComunicacionCFG, not
            ' necessarily the one just saved, and that text is copied to oSistemaCFG.Estacion.
            frmPrincipal.cbEstaciones.Text = General.fBuscarDescripcion("select est_descripcion as descripcion from estaciones" _
                                                           & " where idestacion = " & General.oComunicacionCFG.Estacion, General.oCNX)
            General.oSistemaCFG.Estacion = frmPrincipal.cbEstaciones.Text    'se utiliza en algunos listados.
        End If

    End Sub
    ''' <summary>
    ''' Deletes either every checked station, when more than one is checked, or the station
    ''' currently in oEstacion. With only one row checked, the check is ignored and oEstacion
    ''' decides. The connection is opened first; if that fails nothing is deleted.
    ''' </summary>
    Public Sub pBorrarEstacion()
        Dim oComm As New OleDbCommand
        Dim NroItmsABorrar As Integer
        Dim i As Integer
        Dim oAudit As New cAuditoria
        oAudit.Usuario = oUsuarioLogueado.id
        oAudit.Fecha = Now
        oAudit.Funcion = "Estaciones"
        oAudit.Operacion = "Baja"
        oAudit.Antes = "id: " & oEstacion.IDEstacion & ", Des: " & oEstacion.Descripcion

        Try
            oComm.Connection = oCNX
            ' A failure to open is reported and nothing is deleted.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Error = " & ex.Message, "Rutina Borrar Estaciones", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        If lvEstaciones.CheckedItems.Count > 1 Then
            If MessageBox.Show("Hay mas de una estacion seleccionada. Realmente desdea eliminarlas a todas?", "Baja de estacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' The For bound is read once, so decrementing NroItmsABorrar inside the loop changes
            ' only the final count, not the number of passes.
            NroItmsABorrar = lvEstaciones.CheckedItems.Count
            For i = 1 To NroItmsABorrar
                ' Always index 0: removing or unchecking that row moves the next checked row into
                ' position 0. With A, B and C checked and B failing, A is deleted, B is unchecked,
                ' C is deleted, and 2 is reported.
                oEstacion.IDEstacion = lvEstaciones.CheckedItems(0).Text
                oEstacion.Descripcion = lvEstaciones.CheckedItems(0).SubItems(1).Text
                Try
                    oComm.CommandText = "delete from estaciones where idestacion  = " & oEstacion.IDEstacion
                    oComm.ExecuteNonQuery()
                    oAudit.Antes = "id: " & oEstacion.IDEstacion & ", Des: " & oEstacion.Descripcion
                    ' The same audit object is reused, with Antes rewritten per station, so each
                    ' deletion gets its own record.
                    General.fGrabarAuditoria(oAudit, oCNX, "pBorrarEstacion")
                    ' If the delete throws, this line is skipped; the row is unticked instead so
                    ' the next pass meets the next station, and it is not counted as deleted.
                    lvEstaciones.CheckedItems(0).Remove()   'lo quito de la lista
                Catch ex As OleDbException
                    MessageBox.Show("Error = " & ex.Message, "Rutina Borrar Estaciones", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    lvEstaciones.CheckedItems(0).Checked = False
                    NroItmsABorrar -= 1
                End Try
            Next i
        Else
            If MessageBox.Show("Realmente desea borrar la estacion  " & oEstacion.Descripcion, "Confirmacion de borrado", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                Try
                    oComm.CommandText = "delete from estaciones where idestacion  = " & oEstacion.IDEstacion
                    oComm.ExecuteNonQuery()
                    ' The count drives the message and reload below. A failed delete is reported
                    ' and leaves it at 0, so nothing else happens.
                    NroItmsABorrar += 1
                    General.fGrabarAuditoria(oAudit, oCNX, "pBorrarEstacion")
                Catch ex As OleDbException
                    MessageBox.Show("Error = " & ex.Message, "Rutina Borrar Estaciones", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

        ' The ID left in oEstacion belongs to the last station attempted. If it was deleted, no
        ' row matches and pSeleccionarEstacion falls back to the first row. If the list is now
        ' empty, the fields are cleared instead.
        If NroItmsABorrar > 0 Then
            If NroItmsABorrar > 1 Then
                MessageBox.Show("Se han eliminado " & NroItmsABorrar & " estaciones.", "Baja de Estacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente la estacion", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            oEstacion.Operacion = tVIEW
            Call General.pCargarEstaciones("select * from estaciones order by est_descripcion", lvEstaciones)
            pSeleccionarEstacion(False)  'para que me posicione al principio
            If lvEstaciones.Items.Count > 0 Then
                pMostrarEstacion()
            Else
                pLimpiarEstacion()
            End If
            pInhabilitarControles()
            pHabilitarControles()
        End If
    End Sub
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        pBorrarEstacion()
    End Sub

    ''' <summary>
    ''' Removes checked recorders from the on-screen list only. i advances only when a row is kept,
    ''' because Remove shifts later rows down. With A(checked), B and C(checked): A is removed, B is
    ''' kept at i=0, C is removed at i=1, then i=1 exceeds the last index 0 and the loop ends.
    ''' </summary>
    Private Sub btnBorrarRegistradores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarRegistradores.Click
        Dim SW As Boolean
        Dim i As Integer

        If lvRegistradores.Items.Count > 0 Then
            SW = False
        Else
            SW = True
        End If
        i = 0
        While Not SW
            If lvRegistradores.Items(i).Checked Then
                lvRegistradores.Items(i).Remove()

            Else
                i += 1
            End If
            If i > lvRegistradores.Items.Count - 1 Then SW = True
        End While

    End Sub

    ''' <summary>
    ''' Unchecks every station; checks drive multi-row deletion in pBorrarEstacion.
    ''' </summary>
    Private Sub btnNinguno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNinguno.Click
        Dim i As Integer
        For i = 0 To lvEstaciones.Items.Count - 1
            lvEstaciones.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Checks every station, so the next delete removes all of them after one confirmation.
    ''' </summary>
    Private Sub btnTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTodos.Click
        Dim i As Integer
        For i = 0 To lvEstaciones.Items.Count - 1
            lvEstaciones.Items(i).Checked = True
        Next
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        pNuevaEstacion()
    End Sub

    Private Sub tsmEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditar.Click
        pEditarEstacion()
    End Sub

    Private Sub tsmBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBorrar.Click
        pBorrarEstacion()
    End Sub

    Private Sub tsmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGrabar.Click
        pGrabarEstacion()
    End Sub

    Private Sub tsmCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCancelar.Click
        pCancelarEstacion()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        pCancelarEstacion()
    End Sub
    ''' <summary>
    ''' Returns to view mode. Only a cancelled new station is redisplayed, from the focused row,
    ''' because pNuevaEstacion had cleared the fields.
    ''' </summary>
    Public Sub pCancelarEstacion()
        pInhabilitarControles()
        pHabilitarControles()
        lvEstaciones.Select()
        If General.oEstacion.Operacion = tNEW Then
            pSeleccionarEstacion(True)
            pMostrarEstacion()
        End If
        General.oEstacion.Operacion = tVIEW
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    Private Sub ctsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctsmNuevo.Click
        pNuevaEstacion()
    End Sub

    Private Sub ctsmEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctsmEditar.Click
        pEditarEstacion()
    End Sub

    Private Sub ctsmBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctsmBorrar.Click
        pBorrarEstacion()
    End Sub

    Private Sub ctsmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctsmGrabar.Click
        pGrabarEstacion()
    End Sub

    Private Sub ctsmCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctsmCancelar.Click
        pCancelarEstacion()
    End Sub

    ''' <summary>
    ''' Same as btnTodos_Click, from the context menu.
    ''' </summary>
    Private Sub ctsmTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctsmTodos.Click
        Dim i As Integer
        For i = 0 To lvEstaciones.Items.Count - 1
            lvEstaciones.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Same as btnNinguno_Click, from the context menu.
    ''' </summary>
    Private Sub ctsmNinguno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctsmNinguno.Click
        Dim i As Integer
        For i = 0 To lvEstaciones.Items.Count - 1
            lvEstaciones.Items(i).Checked = False
        Next
    End Sub
End Class
