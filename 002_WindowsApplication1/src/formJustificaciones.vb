' Maintains the justificaciones table: lists its rows in lvJustificaciones, shows the chosen row
' in the edit fields, and lets users whose PermisoJustificaciones equals pABM add, edit, delete
' and bulk-import rows. The shared object oJustificacion holds the current record, its Operacion
' mode (tVIEW, tNEW, tEDIT) and a Cambio flag that every field-change handler sets. Data flows
' from the list through pSeleccionarJustificacion into oJustificacion, then through
' pMostrarJustificacion into the controls; saving goes the other way, from the controls to the
' database through oCNX. Control states are always set in two steps: pInhabilitarControles first
' disables everything, then pHabilitarControles or pHabilitarControlesEdicion re-enables what the
' mode allows. Saves and deletes also write an audit entry through fGrabarAuditoria.
Imports System.Data.OleDb
Imports System.IO
Public Class formJustificaciones


    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    ''' <summary>
    ''' Every field-change handler sets Cambio, including when pMostrarJustificacion fills the
    ''' fields, so Cambio is True after a record is merely displayed; pEditarJustificacion clears it
    ''' so that only later user edits count.
    ''' </summary>
    Private Sub txtExpoHoras_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoHoras.TextChanged
        oJustificacion.Cambio = True
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The two combo entries must match exactly the strings that btnBuscar_Click and
    ''' lvJustificaciones_ColumnClick compare against; any other text applies no filter.
    ''' </summary>
    Private Sub formJustificaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)
        cbBuscar.Items.Clear()
        cbBuscar.Items.Add("Codigo")
        cbBuscar.Items.Add("Descripcion")

        ' Startup order: the list is loaded sorted by description, controls are reset for view
        ' mode, and the focused item (or the first one if none has focus) is loaded into
        ' oJustificacion and shown.
        pCargarJustificaciones("select * from justificaciones order by jus_descripcion", lvJustificaciones)
        pInhabilitarControles()
        pHabilitarControles()
        lvJustificaciones.Select()
        Call pSeleccionarJustificacion(True)
        Call pMostrarJustificacion()
    End Sub

    ''' <summary>
    ''' Turns off every action in all three places it appears (buttons, tsm menu items and cm
    ''' context items) plus the data panel. btnSalir and the search controls are not touched, so the
    ''' user can still search and exit. Callers always follow this with one of the enabling methods.
    ''' </summary>
    Private Sub pInhabilitarControles()

        txtID.Enabled = False
        panelDatos.Enabled = False

        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnNueva.Enabled = False
        btnBorrar.Enabled = False
        btnImportar.Enabled = False

        tsmGrabar.Enabled = False
        tsmCancelar.Enabled = False
        tsmNueva.Enabled = False
        tsmEditar.Enabled = False
        cmEditar.Enabled = False
        tsmBorrar.Enabled = False
        cmBorrar.Enabled = False
        cmNueva.Enabled = False
        cmGrabar.Enabled = False
        cmCancelar.Enabled = False

    End Sub
    ''' <summary>
    ''' Enables only the browsing actions (new, edit, delete, import) and leaves save and cancel
    ''' off, which is view mode. Without pABM permission, nothing comes back on. It ends by
    ''' reloading oJustificacion from the focused list item, so the current record matches the list
    ''' focus after each call.
    ''' </summary>
    Private Sub pHabilitarControles()
        If oUsuarioLogueado.PermisoJustificaciones = pABM Then
            btnNueva.Enabled = True
            btnBorrar.Enabled = True
            btnImportar.Enabled = True

            tsmNueva.Enabled = True
            tsmEditar.Enabled = True
            tsmBorrar.Enabled = True
            cmEditar.Enabled = True
            cmBorrar.Enabled = True
            cmNueva.Enabled = True

        End If
        Call pSeleccionarJustificacion(True)
    End Sub
    ''' <summary>
    ''' Enables the data panel and the save/cancel actions. The new/edit/delete buttons stay
    ''' disabled because the caller has just turned them off; only cmNueva is turned back on.
    ''' Without pABM permission, nothing is enabled.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        If oUsuarioLogueado.PermisoJustificaciones = pABM Then
            panelDatos.Enabled = True

            btnGrabar.Enabled = True
            btnCancelar.Enabled = True

            tsmGrabar.Enabled = True
            tsmCancelar.Enabled = True

            cmNueva.Enabled = True
            cmGrabar.Enabled = True
            cmCancelar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Blanks the fields for a new record. Changing a field value can fire the change handlers,
    ''' which set Cambio.
    ''' </summary>
    Private Sub pInicializarControles()
        txtID.Text = ""
        txtCodigo.Text = ""

        txtDescripcion.Text = ""
        txtExpoHoras.Text = ""
        txtExpoVeces.Text = ""
        chkPagaHoras.Checked = False
        iiPremio.Value = 0
    End Sub
    ''' <summary>
    ''' Fills the controls from oJustificacion. The check box is cleared only when PagaHoras is
    ''' exactly "N"; "S", an empty string or any other value checks it.
    ''' </summary>
    Private Sub pMostrarJustificacion()
        txtID.Text = oJustificacion.IDJustificacion
        txtCodigo.Text = oJustificacion.Codigo

        txtDescripcion.Text = oJustificacion.Descripcion
        txtExpoHoras.Text = oJustificacion.ExpoHoras
        txtExpoVeces.Text = oJustificacion.ExpoVeces
        iiPremio.Value = oJustificacion.Premio
        If oJustificacion.PagaHoras = "N" Then
            chkPagaHoras.Checked = False
        Else
            chkPagaHoras.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Cambio is reset last. Entering edit mode does not rewrite the fields, so any later change
    ''' event comes from the user.
    ''' </summary>
    Private Sub pEditarJustificacion()

        oJustificacion.Operacion = tEDIT
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        oJustificacion.Cambio = False
    End Sub

    ''' <summary>
    ''' Has two paths. When more than one row is checked, every checked row is deleted. Otherwise
    ''' the row in oJustificacion is deleted, which is the focused row loaded by
    ''' pSeleccionarJustificacion; with exactly one row checked, that check mark is ignored. Each
    ''' successful delete writes one "Baja" audit entry, and the list is refreshed only if at least
    ''' one row was removed.
    ''' </summary>
    Private Sub pBorrarJustificacion()

        Dim cmBorrar As OleDbCommand = New OleDbCommand
        Dim ibajasSeleccionadas As Integer
        Dim i As Integer
        Dim bListo As Boolean

        ' One audit object serves every deletion in the loop; only Antes changes for each row.
        Dim oAuditoria As cAuditoria = New cAuditoria
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Justificaciones"
        oAuditoria.Operacion = "Baja"

        ' If the connection cannot be opened, the error is shown and the method returns before
        ' anything is deleted.
        Try
            cmBorrar.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

        Catch ex As OleDbException
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        If lvJustificaciones.CheckedIndices.Count > 1 Then

            If MessageBox.Show("Hay mas de una justificacion seleccionada. Realmente desdea eliminarlas a todas?", "Baja de justificacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            i = 0
            ibajasSeleccionadas = 0
            bListo = False

            ' The index i advances only when an item is unchecked or its delete fails. After a
            ' successful delete the item is removed, so the next item moves into position i.
            ' Example: A (checked), B (checked), C: i=0 deletes A, then B moves to 0 and is
            ' deleted, then C is at 0 and unchecked, so i becomes 1 and the loop ends with 2
            ' deletions.
            Do While bListo = False
                If lvJustificaciones.Items(i).Checked = True Then
                    ' Column 0 of the list item holds the id, column 1 the code and column 2 the
                    ' description; they are copied so the audit text describes the deleted row.
                    oJustificacion.IDJustificacion = lvJustificaciones.Items(i).Text
                    oJustificacion.Codigo = lvJustificaciones.Items(i).SubItems(1).Text
                    oJustificacion.Descripcion = lvJustificaciones.Items(i).SubItems(2).Text
                    Try
                        cmBorrar.CommandText = "delete from justificaciones  where idjustificacion  = " & oJustificacion.IDJustificacion
                        cmBorrar.ExecuteNonQuery()
                        ibajasSeleccionadas = ibajasSeleccionadas + 1
                        lvJustificaciones.Items(i).Remove()
                        oAuditoria.Antes = "id: " & oJustificacion.IDJustificacion & ", Cod: " & oJustificacion.Codigo & ", Des: " & oJustificacion.Descripcion
                        fGrabarAuditoria(oAuditoria, oCNX, "pBorrarJustificacion")

                    Catch ex As OleDbException
                        MessageBox.Show(ex.Message)
                        i = i + 1
                    End Try
                Else
                    i = i + 1
                End If
                ' The end test uses the current item count, which shrinks as rows are removed.
                If i > lvJustificaciones.Items.Count - 1 Then
                    bListo = True
                End If
            Loop

        Else
            ' Choosing Cancel leaves ibajasSeleccionadas at 0, so no refresh happens.
            If MessageBox.Show("Realmente desea borrar la justificacion " & oJustificacion.Descripcion, "Confirmacion de borrado", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                Try
                    cmBorrar.CommandText = "delete from justificaciones  where idjustificacion  = " & oJustificacion.IDJustificacion
                    cmBorrar.ExecuteNonQuery()
                    ibajasSeleccionadas = ibajasSeleccionadas + 1

                    oAuditoria.Antes = "id: " & oJustificacion.IDJustificacion & ", Cod: " & oJustificacion.Codigo & ", Des: " & oJustificacion.Descripcion
                    fGrabarAuditoria(oAuditoria, oCNX, "pBorrarJustificacion")
                Catch ex As OleDbException
                    MessageBox.Show(ex.Message)
                End Try

            End If

        End If
        ' After a delete the list is reloaded and the focused row (or row 0) becomes current. It
        ' is displayed only when rows remain; with an empty list, oJustificacion is reset through
        ' Inicializar and the fields keep their previous text.
        If ibajasSeleccionadas > 0 Then
            If ibajasSeleccionadas > 1 Then
                MessageBox.Show("Se han eliminado " & ibajasSeleccionadas & " justificaciones de las seleccionadas.", "Baja de justificaciones", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente la justificacion", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            oJustificacion.Operacion = tVIEW
            pCargarJustificaciones("select * from justificaciones  order by jus_descripcion", lvJustificaciones)
            Call pSeleccionarJustificacion(True)
            If lvJustificaciones.Items.Count > 0 Then
                Call pMostrarJustificacion()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Switches to edit-mode controls, blanks the fields, marks the operation as tNEW and puts the
    ''' cursor in the code field.
    ''' </summary>
    Private Sub pNuevaJustificacion()
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        pInicializarControles()
        oJustificacion.Operacion = tNEW
        txtCodigo.Select()

    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pNuevaJustificacion()
    End Sub
    Private Sub NuevaJustificacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNueva.Click
        pNuevaJustificacion()
    End Sub

    Private Sub NuevoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNueva.Click
        pNuevaJustificacion()
    End Sub

    Private Sub EditarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEditar.Click
        pEditarJustificacion()
    End Sub

    Private Sub EditarJustificacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditar.Click
        pEditarJustificacion()
    End Sub

    ''' <summary>
    ''' Loads oJustificacion from one list row. When bItmFocused is True, the focused row is used;
    ''' if no row has focus, FocusedItem is Nothing, the resulting NullReferenceException is caught,
    ''' and row 0 is used. When it is False, the row whose id text equals the current
    ''' IDJustificacion is used; if several match the last one wins, and if none match i keeps its
    ''' default 0.
    ''' </summary>
    Private Sub pSeleccionarJustificacion(ByVal bItmFocused As Boolean)
        Dim i As Integer

        If lvJustificaciones.Items.Count > 0 Then
            Dim j As Integer
            If bItmFocused = True Then
                Try
                    i = lvJustificaciones.FocusedItem.Index
                Catch ex As System.NullReferenceException
                    i = 0
                End Try
            Else

                For j = 0 To lvJustificaciones.Items.Count - 1
                    If lvJustificaciones.Items(j).Text = oJustificacion.IDJustificacion Then
                        i = lvJustificaciones.Items(j).Index
                    End If
                Next
            End If

            ' Reads seven columns by position (id, code, description, paga horas, export hours,
            ' export times, premio), so the list must hold them in this order.
            oJustificacion.IDJustificacion = lvJustificaciones.Items(i).Text

            oJustificacion.Codigo = lvJustificaciones.Items(i).SubItems(1).Text

            oJustificacion.Descripcion = lvJustificaciones.Items(i).SubItems(2).Text
            oJustificacion.PagaHoras = lvJustificaciones.Items(i).SubItems(3).Text
            oJustificacion.ExpoHoras = lvJustificaciones.Items(i).SubItems(4).Text
            oJustificacion.ExpoVeces = lvJustificaciones.Items(i).SubItems(5).Text
            oJustificacion.Premio = lvJustificaciones.Items(i).SubItems(6).Text

        Else
            ' With an empty list there is no row to read, so the record is reset instead.
            oJustificacion.Inicializar()

        End If
    End Sub

    ''' <summary>
    ''' Validates the fields, copies them into oJustificacion, inserts or updates depending on
    ''' Operacion, writes an audit entry, then reloads the list and returns to view mode. When a
    ''' validation fails or a duplicate is reported, the method returns early and stays in edit mode
    ''' with the cursor on the faulty field.
    ''' </summary>
    Private Sub pGrabarJustificacion()

        Dim oAuditoria As cAuditoria = New cAuditoria
        Dim cmAgregar As OleDbCommand = New OleDbCommand

        Dim i As Integer
        Dim j As Integer = 0

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Justificaciones"

        ' Antes is captured before the controls are copied in, so it still holds the values that
        ' were loaded for the record.
        oAuditoria.Antes = "Des: " & oJustificacion.Descripcion & ", Cod: " & oJustificacion.Codigo & ", ExpH: " & oJustificacion.ExpoHoras & ", ExpV: " & oJustificacion.ExpoVeces & ", PHo: " & oJustificacion.PagaHoras & ", Pre: " & oJustificacion.Premio

        If txtDescripcion.Text = "" Then
            MessageBox.Show("No puede dejar en blanco el campo Descripcion.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescripcion.Select()
            Exit Sub
        End If
        ' Descripcion must be non-empty and at most 30 characters; for example, 31 characters are
        ' rejected here.
        If txtDescripcion.Text.Length > 30 Then
            MessageBox.Show("El campo Descripcion solo admite 30 caracteres. Reingrese.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescripcion.Select()
            Exit Sub
        End If

        If txtCodigo.Text = "" Then
            MessageBox.Show("No puede dejar en blanco el campo Codigo.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCodigo.Select()
            Exit Sub
        End If

        ' Codigo must be non-empty and at most 6 characters.
        If txtCodigo.Text.Length > 6 Then
            MessageBox.Show("El campo CODIGO solo admite 6 caracteres. Reingrese.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCodigo.Select()
            Exit Sub
        End If

        ' Each export field accepts up to 13 characters and may be empty.
        If txtExpoHoras.Text.Length > 13 Then
            MessageBox.Show("El campo Codigo Exportacion Horas solo admite 6 caracteres. Reingrese.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtExpoHoras.Select()
            Exit Sub
        End If

        If txtExpoVeces.Text.Length > 13 Then
            MessageBox.Show("El campo Codigo Exportacion Veces solo admite 6 caracteres. Reingrese.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtExpoVeces.Select()
            Exit Sub
        End If

        j = 0

        ' Rejects any space, hyphen or period in the code; other characters pass. Example: "AB-1"
        ' fails at index 2, while "AB_1" is accepted.
        For i = 0 To txtCodigo.Text.Length - 1
            If txtCodigo.Text.Chars(i).ToString = " " Or txtCodigo.Text.Chars(i).ToString = "-" Or txtCodigo.Text.Chars(i).ToString = "." Then
                MessageBox.Show("Verifique el campo CODIGO. No se permiten espacios, guion del medio o punto en los nombre de agrupaciones. Solo Letras, numeros y guion bajo.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtCodigo.Select()
                Exit Sub
            End If
        Next
        oJustificacion.Codigo = txtCodigo.Text



        oJustificacion.Descripcion = txtDescripcion.Text
        oJustificacion.ExpoHoras = txtExpoHoras.Text
        oJustificacion.ExpoVeces = txtExpoVeces.Text
        oJustificacion.Premio = iiPremio.Value

        If chkPagaHoras.Checked Then
            oJustificacion.PagaHoras = "S"
        Else
            oJustificacion.PagaHoras = "N"
        End If
        ' Despues is built after the copy, so it holds the values about to be saved.
        oAuditoria.Despues = "Des: " & oJustificacion.Descripcion & ", Cod: " & oJustificacion.Codigo & ", ExpH: " & oJustificacion.ExpoHoras & ", ExpV: " & oJustificacion.ExpoVeces & ", PHo: " & oJustificacion.PagaHoras & ", Pre: " & oJustificacion.Premio

        ' For tNEW there was no previous state, so Antes is cleared. A duplicate code (eCODIGO) or
        ' description (eDES) returns early so the user can correct it. eDESCONOCIDO only shows a
        ' message and then continues to the refresh below.
        If oJustificacion.Operacion = tNEW Then
            oAuditoria.Operacion = "Alta"
            oAuditoria.Antes = ""
            j = fAltaJustificacion(oCNX, oJustificacion)
            If j = eCODIGO Then
                MessageBox.Show("El codigo que intenta grabar ya existe. Reingrese.", "Alta de justificacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtCodigo.Select()
                Exit Sub
            ElseIf j = eDES Then
                MessageBox.Show("La descripcion que intenta grabar ya existe. Reingrese.", "Alta de justificacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDescripcion.Select()
                Exit Sub
            ElseIf j = eDESCONOCIDO Then
                MessageBox.Show("No se puede realizar el alta solicitado debido a una causa desconocida", "Alta de justificacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf j = 0 Then
                MessageBox.Show("Se ha realizado el alta exitosamente", "Alta de justificacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Else
            ' Every mode other than tNEW is treated as an update of the current record.
            oAuditoria.Operacion = "Edicion"
            j = fEditarJustificacion(oCNX, oJustificacion)

            If j = eCODIGO Then
                MessageBox.Show("El codigo que intenta grabar ya existe. Reingrese.", "Edicion de justificacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtCodigo.Select()
                Exit Sub
            ElseIf j = eDES Then
                MessageBox.Show("La descripcion que intenta grabar ya existe. Reingrese.", "Edicion de justificacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDescripcion.Select()
                Exit Sub
            ElseIf j = eDESCONOCIDO Then
                MessageBox.Show("No se puede realizar el alta solicitado debido a una causa desconocida", "Edicion de justificacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf j = 0 Then
                MessageBox.Show("Se ha realizado la modificacion exitosamente", "Edicion de justificacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        ' An audit entry is written only when a field changed and the result code is not negative.
        ' For edits, Cambio reflects user changes made after pEditarJustificacion cleared it.
        If oJustificacion.Cambio = True And j >= 0 Then
            Call fGrabarAuditoria(oAuditoria, oCNX, "pGrabarJustificacion")
        End If

        ' Reloading uses the default query, so any active search filter is dropped.
        ' pSeleccionarJustificacion(False) finds the saved row again by its IDJustificacion.
        Call pCargarJustificaciones("select * from justificaciones order by jus_descripcion", lvJustificaciones)
        lvJustificaciones.Select()
        Call pSeleccionarJustificacion(False)
        Call pMostrarJustificacion()

        oJustificacion.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()

    End Sub

    ''' <summary>
    ''' Discards unsaved field edits by reloading the focused row from the list and showing it
    ''' again, then returns to view mode.
    ''' </summary>
    Private Sub pCancelarJustificacion()
        pInhabilitarControles()
        pHabilitarControles()
        Call pSeleccionarJustificacion(True)
        Call pMostrarJustificacion()
        oJustificacion.Operacion = tVIEW
    End Sub
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pBorrarJustificacion()
    End Sub

    ''' <summary>
    ''' Rebuilds the query with the current search filter and sorts by the clicked column. Columns 3
    ''' and 6, and any column with no matching branch, add no order clause. Single quotes in the
    ''' search text are doubled so they stay inside the SQL literal.
    ''' </summary>
    Private Sub lvJustificaciones_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvJustificaciones.ColumnClick
        Dim cmBuscar As String = "select * from justificaciones"
        If txtDato.Text <> "" Then
            If cbBuscar.Text = "Descripcion" Then
                cmBuscar = cmBuscar & " where jus_descripcion like  '%" & txtDato.Text.Replace("'", "''") & "%'"
            ElseIf cbBuscar.Text = "Codigo" Then
                cmBuscar = cmBuscar & " where jus_codigo like '%" & txtDato.Text.Replace("'", "''") & "%'"
            End If
        End If

        If e.Column = 0 Then
            cmBuscar = cmBuscar & " order by idjustificacion"
        ElseIf e.Column = 1 Then
            cmBuscar = cmBuscar & " order by jus_codigo"
        ElseIf e.Column = 2 Then
            cmBuscar = cmBuscar & " order by jus_descripcion"
        ElseIf e.Column = 4 Then
            cmBuscar = cmBuscar & " order by jus_exportacion_horas"
        ElseIf e.Column = 5 Then
            cmBuscar = cmBuscar & " order by jus_exportacion_veces"
        End If

        pCargarJustificaciones(cmBuscar, lvJustificaciones)
    End Sub

    ''' <summary>
    ''' Any click on the list returns to view mode and reloads the focused row, so an edit in
    ''' progress is abandoned without a prompt.
    ''' </summary>
    Private Sub lvJustificaciones_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvJustificaciones.MouseClick
        oJustificacion.Operacion = tVIEW
        Call pSeleccionarJustificacion(True)
        Call pMostrarJustificacion()
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    ''' <summary>
    ''' Enters edit mode on the row that the first click of the double-click already loaded.
    ''' </summary>
    Private Sub lvJustificaciones_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvJustificaciones.MouseDoubleClick
        pEditarJustificacion()

    End Sub

    ''' <summary>
    ''' A non-empty txtDato filters by substring on the field chosen in cbBuscar; an empty one lists
    ''' all rows. Results are ordered by description.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim cmBuscar As String = "select * from justificaciones"

        If txtDato.Text <> "" Then
            If cbBuscar.Text = "Descripcion" Then
                cmBuscar = cmBuscar & " where jus_descripcion like  '%" & txtDato.Text.Replace("'", "''") & "%'"
            ElseIf cbBuscar.Text = "Codigo" Then
                cmBuscar = cmBuscar & " where jus_codigo like '%" & txtDato.Text.Replace("'", "''") & "%'"
            End If
        End If

        cmBuscar = cmBuscar & " order by jus_descripcion"

        pCargarJustificaciones(cmBuscar, lvJustificaciones)
    End Sub

    Private Sub BorrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmBorrar.Click
        pBorrarJustificacion()
    End Sub

    Private Sub BorrarJustificacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBorrar.Click
        pBorrarJustificacion()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnBorrar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        pBorrarJustificacion()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        pCancelarJustificacion()
    End Sub

    Private Sub btnGrabar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        pGrabarJustificacion()
    End Sub

    Private Sub btnNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNueva.Click
        pNuevaJustificacion()
    End Sub

    Private Sub CancelarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCancelar.Click
        pCancelarJustificacion()
    End Sub

    Private Sub tsmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGrabar.Click
        pGrabarJustificacion()
    End Sub

    Private Sub cmCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCancelar.Click
        pCancelarJustificacion()
    End Sub

    Private Sub cmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmGrabar.Click
        pGrabarJustificacion()
    End Sub

    ''' <summary>
    ''' Imports a semicolon-separated text file, inserting one row per line. The fields are: 0 code
    ''' (cut to its first 6 characters by Mid), 1 description, 2 paga horas flag, 3 premio, 4 export
    ''' hours, 5 export times. Import stops at the first line that fails; rows inserted before it
    ''' remain in the table.
    ''' </summary>
    Private Sub btnImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportar.Click
        Dim OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Dim oArchivo As System.IO.StreamReader
        Dim aTexto(-1) As String
        Dim cmTrabajo As OleDbCommand = New OleDbCommand
        Dim sPagaHoras As String
        Dim iLinea As Integer
        OpenFileDialog.Filter = "Archivos de texto (*.txt)|*.txt| Todos los archivos (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        ' Controls stay disabled during the import and are re-enabled on every exit path:
        ' cancelled dialog, failing line or normal end.
        pInhabilitarControles()
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            cmTrabajo.Connection = oCNX

            ' A failure to open the connection is ignored here and surfaces as an error on the
            ' first insert instead.
            Try
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If

            Catch ex As Exception
            End Try

            oArchivo = New System.IO.StreamReader(OpenFileDialog.FileName.ToString)

            iLinea = 0
            Do While Not oArchivo.EndOfStream
                Try
                    aTexto = oArchivo.ReadLine.Split(";")
                    ' Only "Falso" or "False" give "N"; any other text in the third field gives
                    ' "S". Example: "A1;Enfermedad;False;0;H01;V01" inserts code "A1" with paga
                    ' horas "N".
                    If aTexto(2) = "Falso" Or aTexto(2) = "False" Then
                        sPagaHoras = "N"
                    Else
                        sPagaHoras = "S"
                    End If
                    ' OleDb binds ? placeholders by position, so the parameters must be added in
                    ' the same order as the column list; their names are not used for matching.
                    cmTrabajo.CommandText = "insert into justificaciones (jus_codigo, jus_descripcion, jus_pagaHoras,  jus_premio, jus_exportacion_horas, jus_exportacion_veces) values (?, ?, ?, ?, ?, ?)"
                    cmTrabajo.Parameters.Clear()
                    cmTrabajo.Parameters.AddWithValue("@codigo", Mid(aTexto(0), 1, 6))
                    cmTrabajo.Parameters.AddWithValue("@descripcion", aTexto(1))
                    cmTrabajo.Parameters.AddWithValue("@pagahoras", sPagaHoras)
                    cmTrabajo.Parameters.AddWithValue("@premio", aTexto(3))
                    cmTrabajo.Parameters.AddWithValue("@expohoras", aTexto(4))
                    cmTrabajo.Parameters.AddWithValue("@expoveces", aTexto(5))
                    cmTrabajo.ExecuteNonQuery()
                    iLinea = iLinea + 1
                Catch ex As Exception
                    MessageBox.Show("Archivo invalido. Verifique que tenga las 6 columnas necesarias. Error: " & ex.Message & ". Comando en conflicto: " & cmTrabajo.CommandText, "Rutina Importar Justificaciones", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    oArchivo.Close()
                    pHabilitarControles()
                    Exit Sub
                End Try
            Loop
            oArchivo.Close()

            ' iLinea counts only successful inserts; an empty file reports 0.
            MessageBox.Show("Se importaron " & iLinea & " registros", "Fin de la importacion", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        pHabilitarControles()
    End Sub

    ''' <summary>
    ''' Checks every row, which prepares a multi-row delete in pBorrarJustificacion.
    ''' </summary>
    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.Click
        Dim i As Integer
        For i = 0 To lvJustificaciones.Items.Count - 1
            lvJustificaciones.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every row, so a later delete acts only on the focused record.
    ''' </summary>
    Private Sub ToolStripLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel5.Click
        Dim i As Integer
        For i = 0 To lvJustificaciones.Items.Count - 1
            lvJustificaciones.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Marks the record as changed so that saving writes an audit entry.
    ''' </summary>
    Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        oJustificacion.Cambio = True
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        oJustificacion.Cambio = True
    End Sub

    Private Sub txtExpoVeces_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoVeces.TextChanged
        oJustificacion.Cambio = True
    End Sub

    Private Sub iiPremio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiPremio.ValueChanged
        oJustificacion.Cambio = True
    End Sub

    Private Sub chkPagaHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPagaHoras.CheckedChanged
        oJustificacion.Cambio = True
    End Sub

    ''' <summary>
    ''' Reverts to view mode and reloads the focused row on every selection change. The event fires
    ''' for both the item losing and the item gaining selection, so this can run twice for one
    ''' click.
    ''' </summary>
    Private Sub lvJustificaciones_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvJustificaciones.ItemSelectionChanged
        oJustificacion.Operacion = tVIEW
        pSeleccionarJustificacion(True)
        pMostrarJustificacion()
        pInhabilitarControles()
        pHabilitarControles()
    End Sub
End Class
