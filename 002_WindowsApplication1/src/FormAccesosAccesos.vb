' Maintains access records in the accesosaccesos table and the reader devices linked to each one
' through rel_acceso_registradores. The shared oAcceso object holds the current record, its
' Operacion mode (tVIEW, tNEW or tEDIT) and a Cambio flag that text edits and device moves set;
' most routines read and write it. Choosing a row copies its columns into oAcceso through
' pSeleccionarAcceso, and then pMostrarAcceso reloads the full record through oCNX and fills the
' text boxes and both device lists. Buttons, the tool strip menu and the context menu all call the
' same new, edit, save, delete and cancel routines. Each of those ends by disabling every control
' and re-enabling the editing commands only for users whose permission equals pABM.
Imports System.Data.OleDb
Public Class FormAccesosAccesos
    ''' <summary>
    ''' Startup order matters here. The list must be filled before pSeleccionarAcceso(True), which
    ''' falls back to row 0 when no item has focus. pMostrarAcceso runs only when rows exist. The
    ''' available devices are still loaded afterwards from whatever oAcceso holds, even when the
    ''' list is empty.
    ''' </summary>
    Private Sub FormAccesosAccesos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)
        pInhabilitarControles()
        pHabilitarControles()
        cbBuscarPor.Items.Clear()
        cbBuscarPor.Items.Add("Codigo")
        cbBuscarPor.Items.Add("Descripcion")
        cbBuscarPor.Items.Add("ID")
        pCargarListaAccesos("select * from Accesosaccesos order by acc_descripcion", lvAccesos)
        lvAccesos.Select()
        pSeleccionarAcceso(True)
        If lvAccesos.Items.Count > 0 Then
            pMostrarAcceso()
        End If
        pCargarRegistradoresDisponibles(oAcceso, lvDisponibles, False)
    End Sub

    ''' <summary>
    ''' oAcceso is replaced by the object that fBuscarDatosAcceso returns for the current id, so the
    ''' caller must have set idAcceso first. Filling the text boxes raises their TextChanged
    ''' handlers, which set Cambio to True, so callers that need a clean flag must clear it after
    ''' this call.
    ''' </summary>
    Private Sub pMostrarAcceso()
        oAcceso = fBuscarDatosAcceso(oAcceso.idAcceso, oCNX)
        txtIDAcceso.Text = oAcceso.idAcceso
        txtDescripcion.Text = oAcceso.Descripcion
        txtCodigo.Text = oAcceso.Codigo
        pCargarRegistradoresAcceso(oAcceso, lvSeleccionados)
        pCargarRegistradoresDisponibles(oAcceso, lvDisponibles, False)
    End Sub
    ''' <summary>
    ''' Returns to view mode and reloads the focused record, which discards text typed into the
    ''' boxes. Cambio is cleared last because pMostrarAcceso sets it again while it refills the text
    ''' boxes.
    ''' </summary>
    Public Sub pCancelarAcceso()
        oAcceso.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarAcceso(True)
        pMostrarAcceso()
        oAcceso.Cambio = False
    End Sub
    ''' <summary>
    ''' With bItmFocused True, the focused row is used. If no item has focus, FocusedItem is
    ''' Nothing, the exception is caught, and row 0 is used. With False, the rows are searched for
    ''' the id already in oAcceso; if none matches, iIndex stays 0 and the first row is taken.
    ''' Columns 0, 1 and 2 are then copied into idAcceso, Codigo and Descripcion. On an empty list
    ''' oAcceso is left unchanged.
    ''' </summary>
    Private Sub pSeleccionarAcceso(bItmFocused As Boolean)
        Dim iRow As Integer
        Dim iIndex As Integer
        If lvAccesos.Items.Count > 0 Then
            If bItmFocused Then
                Try
                    iIndex = lvAccesos.FocusedItem.Index
                Catch ex As NullReferenceException
                    iIndex = 0
                End Try
            Else
                For iRow = 0 To lvAccesos.Items.Count - 1
                    If oAcceso.idAcceso = lvAccesos.Items(iRow).Text Then
                        iIndex = lvAccesos.Items(iRow).Index
                        ' Selecting the row can raise lvAccesos_SelectedIndexChanged, which
                        ' reloads the record through the focused-item path.
                        lvAccesos.Items(iRow).Selected = True
                    End If
                Next
            End If
            ' Example: after saving the access with id 15, the search finds the row whose text is
            ' "15" and copies that row back into oAcceso.
            oAcceso.idAcceso = lvAccesos.Items(iIndex).Text
            oAcceso.Codigo = lvAccesos.Items(iIndex).SubItems(1).Text
            oAcceso.Descripcion = lvAccesos.Items(iIndex).SubItems(2).Text
        End If
    End Sub
    ''' <summary>
    ''' Adds one row per entry in ListaRegistradores, with the device id as the item text and the
    ''' description as the second column. pGrabarAcceso later writes each item's text as idreloj, so
    ''' the first column must stay the device id. On error a message is shown and the list may be
    ''' only partly filled.
    ''' </summary>
    Private Sub pCargarRegistradoresAcceso(oAcceso As cAcceso, ByRef lvLista As ListView)
        Try
            lvLista.Items.Clear()
            For iRow As Integer = 0 To oAcceso.ListaRegistradores.Count - 1
                Dim oItem As New ListViewItem
                oItem.Text = oAcceso.ListaRegistradores(iRow).IDRegistrador
                oItem.SubItems.Add(oAcceso.ListaRegistradores(iRow).Descripcion)
                lvLista.Items.Add(oItem)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Rutina pCargarRegistradoresAcceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    ' botones
    Private Sub pHabilitarControles()
        ' Only users with pABM permission get the new, edit and delete commands back. Callers run
        ' pInhabilitarControles first, so everyone else is left with them disabled.
        If oUsuarioLogueado.PermisoAccesosAccesos = pABM Then
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            cmNuevo.Enabled = True
            cmEditar.Enabled = True
            cmBorrar.Enabled = True
            tsmNuevo.Enabled = True
            tsmEditar.Enabled = True
            tsmBorrar.Enabled = True
        End If
        ' Focus returns to the access list so keyboard navigation keeps changing the selection.
        lvAccesos.Select()
    End Sub

    Private Sub pHabilitarControlesEdicion()
        ' Without pABM permission the editing panel stays disabled, so new and edit leave the form
        ' read-only for that user.
        If oUsuarioLogueado.PermisoAccesosAccesos = pABM Then
            panelEdicion.Enabled = True
            btnGrabar.Enabled = True
            btnCancelar.Enabled = True
            tsmCancelar.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Turns every command off. Callers always follow it with pHabilitarControles or
    ''' pHabilitarControlesEdicion to restore what the user's mode and permission allow.
    ''' </summary>
    Private Sub pInhabilitarControles()
        panelEdicion.Enabled = False
        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        tsmNuevo.Enabled = False
        tsmBorrar.Enabled = False
        tsmEditar.Enabled = False
        tsmCancelar.Enabled = False
        cmNuevo.Enabled = False
        cmEditar.Enabled = False
        cmBorrar.Enabled = False
        cmNuevo.Enabled = False
    End Sub

    ''' <summary>
    ''' Switches to insert mode with empty fields and an empty device list, and reloads the
    ''' available devices with the True flag. The id set here is replaced after the insert, when
    ''' pGrabarAcceso reads back the new row's id by code.
    ''' </summary>
    Private Sub pNuevoAcceso()
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        btnNuevo.Enabled = False
        oAcceso.Operacion = tNEW
        oAcceso.idAcceso = 1
        oAcceso.ListaRegistradores.Clear()
        pLimpiarControles()
        pCargarRegistradoresDisponibles(oAcceso, lvDisponibles, True)
    End Sub
    Public Sub pLimpiarControles()
        txtDescripcion.Text = ""
        txtCodigo.Text = ""
        txtIDAcceso.Text = ""
        lvSeleccionados.Items.Clear()
    End Sub
    ''' <summary>
    ''' Validates the text boxes, then updates or inserts the access row and, only if that
    ''' succeeded, rebuilds its device links. It writes an audit record when Cambio is set, then
    ''' reloads the list and returns to view mode. bMostrarResultado only controls the success
    ''' messages. A validation failure exits early and leaves the form in edit mode.
    ''' </summary>
    Private Sub pGrabarAcceso(bMostrarResultado As Boolean)
        Dim oCMD As New OleDbCommand
        Dim oRs As OleDbDataReader
        Dim oAuditoria As New cAuditoria
        Dim iRow As Integer
        Dim bGrabar As Boolean

        bGrabar = False

        ' A save in view mode has nothing to write, so it stops before any audit text is built.
        If oAcceso.Operacion = tVIEW Then
            MessageBox.Show("No ha editado ningun acceso", "Inoformacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Accesos Accesos"
        ' Antes is taken from oAcceso before the text box values are copied into it, so it records
        ' the values pMostrarAcceso last loaded.
        oAuditoria.Antes = "Des: " + oAcceso.Descripcion + ", Id: " + CStr(oAcceso.idAcceso) + "Cod: " + oAcceso.Codigo + " Regs: "
        If oAcceso.ListaRegistradores.Count > 0 Then
            For iRow = 0 To oAcceso.ListaRegistradores.Count - 1
                oAuditoria.Antes += CStr(oAcceso.ListaRegistradores(iRow).IDRegistrador) + ";"
            Next
        End If
        If txtDescripcion.Text.Length = 0 Then
            MessageBox.Show("No completo el campo descripcion")
            txtDescripcion.Select()
            txtDescripcion.SelectAll()
            Exit Sub
        End If
        If txtCodigo.Text.Length = 0 Then
            MessageBox.Show("No completo el campo codigo")
            txtCodigo.Select()
            txtCodigo.SelectAll()
            Exit Sub
        End If
        ' The code must be 1 to 6 characters long. For example, "ABC1234" has 7 characters and is
        ' rejected, with the text selected for correction.
        If txtCodigo.Text.Length > 6 Then
            MessageBox.Show("El campo codigo no puede superar los 6 caracteres")
            txtCodigo.Select()
            txtCodigo.SelectAll()
            Exit Sub
        End If
        oAcceso.Descripcion = txtDescripcion.Text
        oAcceso.Codigo = txtCodigo.Text
        oAuditoria.Despues = "Des: " + oAcceso.Descripcion + ", Id: " + CStr(oAcceso.idAcceso) + "Cod: " + oAcceso.Codigo + " Regs: "
        ' Despues lists the device ids currently in lvSeleccionados, so the audit shows the links
        ' as they will be after the rebuild below.
        For iRow = 0 To lvSeleccionados.Items.Count - 1
            oAuditoria.Despues += lvSeleccionados.Items(iRow).Text + ";"
        Next
        ' Only tEDIT updates an existing row; any other mode, in practice tNEW, inserts.
        If oAcceso.Operacion = tEDIT Then
            oAuditoria.Operacion = "Edicion"
            oCMD.CommandText = "update accesosaccesos set  acc_codigo = ?, acc_descripcion = ? where idacceso = " + CStr(oAcceso.idAcceso)
            ' OleDb binds parameters by position, not by name, so they must be added in the same
            ' order as the question marks: code first, then description.
            oCMD.Parameters.AddWithValue("@acc_codigo", oAcceso.Codigo)
            oCMD.Parameters.AddWithValue("@acc_descripcion", oAcceso.Descripcion)
            Try
                oCMD.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                oCMD.ExecuteNonQuery()
                If bMostrarResultado Then
                    MessageBox.Show("Se han actualizado con exito los datos del acceso.", "Edicion de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                bGrabar = True
            Catch ex As Exception
                MessageBox.Show("Error en rutina pGrabarAcceso (edicion). error: " + ex.Message + ". Ultimo comando: " + oCMD.CommandText)
            End Try
        Else
            oAuditoria.Operacion = "Alta"
            ' An insert has no previous state, so the Antes text built above is discarded.
            oAuditoria.Antes = ""
            oCMD.CommandText = "insert into accesosaccesos (acc_codigo, acc_descripcion) values (?,?)"
            oCMD.Parameters.AddWithValue("@acc_codigo", oAcceso.Codigo)
            oCMD.Parameters.AddWithValue("@acc_descripcion", oAcceso.Descripcion)
            Try
                oCMD.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                oCMD.ExecuteNonQuery()
                bGrabar = True
                If bMostrarResultado Then
                    MessageBox.Show("Se ha realizado con exito el alta del acceso.", "Alta de horario", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' The new id is looked up by code. Rows are read in id order, so if several rows
                ' share the code the last one read, the highest id, sets idAcceso.
                oCMD.CommandText = "select idacceso from accesosaccesos where acc_codigo = ? order by idacceso"
                ' The insert's two parameters are still attached to the reused command and must be
                ' removed before the single-parameter lookup.
                oCMD.Parameters.Clear()
                oCMD.Parameters.AddWithValue("@acc_codigo", oAcceso.Codigo)
                oRs = oCMD.ExecuteReader
                Do While oRs.Read
                    oAcceso.idAcceso = oRs.Item("idacceso")
                Loop
                ' The reader must be closed before the same connection runs the delete and insert
                ' commands below.
                oRs.Close()
            Catch ex As Exception
                MessageBox.Show("Error en rutina pGrabarAcceso (ALTA). Error:  " + ex.Message + ". Ultimo comando: " + oCMD.CommandText)

            End Try
        End If
        ' The relation commands carry their values in the SQL text, so no parameters from the
        ' update or lookup may remain.
        oCMD.Parameters.Clear()
        ' ahora los registradores que integran el acceso
        If bGrabar Then
        Try
            ' The relation is rebuilt from scratch: all rows for this access are deleted, then one
            ' row is inserted per item in lvSeleccionados, with the item text used as idreloj. An
            ' error in this block shows a message and the save still reloads the list.
            oCMD.CommandText = "DELETE FROM rel_acceso_registradores WHERE idacceso = " + CStr(oAcceso.idAcceso)
            ' This relies on the connection that was assigned and opened in the row save above,
            ' which is why the block runs only when bGrabar is True.
            oCMD.ExecuteNonQuery()
            If lvSeleccionados.Items.Count > 0 Then
                For iRow = 0 To lvSeleccionados.Items.Count - 1
                    oCMD.CommandText = "INSERT INTO rel_acceso_registradores (idacceso, idreloj) VALUES (" + CStr(oAcceso.idAcceso) + ", " + lvSeleccionados.Items(iRow).Text + ")"
                    oCMD.ExecuteNonQuery()
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Error en rutina pGrabarAcceso (registradores). Error: " + ex.Message + ". Ultimo comando: " + oCMD.CommandText)
            ' Clearing bGrabar skips the audit record, although the access row itself was already
            ' written.
            bGrabar = False
        End Try
        End If
        ' An audit entry is written only when the save succeeded and something was changed since
        ' editing began. Cambio is then cleared so a repeated save does not log it twice.
        If bGrabar And oAcceso.Cambio Then
            fGrabarAuditoria(oAuditoria, oCNX, "pGrabarAcceso")
            oAcceso.Cambio = False
        End If
        ' recargo lista de Accesos
        pCargarListaAccesos("select * from accesosaccesos order by acc_descripcion", lvAccesos)
        ' Searching by id keeps the saved record selected after the list is reordered by
        ' description. For a new record this uses the id read back after the insert.
        pSeleccionarAcceso(False)
        If lvAccesos.Items.Count > 0 Then
            pMostrarAcceso()
        End If
        pInhabilitarControles()
        pHabilitarControles()
        oAcceso.Operacion = tVIEW
    End Sub
    ''' <summary>
    ''' If more than one row is checked, it confirms once and deletes every checked row. Otherwise
    ''' it deletes the record in oAcceso, normally the selected row, even if one other row is
    ''' checked. Each deletion removes the access row, then its device links, then writes an audit
    ''' entry, and the list is reloaded at the end.
    ''' </summary>
    Private Sub pBorrarAcceso()
        Dim iIndex As Integer
        Dim oCMD As New OleDbCommand
        Dim iDel As Integer
        Dim bAllDeleted As Boolean
        Dim oAuditoria As New cAuditoria

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Accesos Accesos"
        oAuditoria.Operacion = "Baja"
        oAuditoria.Despues = ""
        ' ver si hay varios reg. tildados
        If lvAccesos.CheckedIndices.Count > 1 Then
            If MessageBox.Show("Hay mas de un  Acceso seleccionado. Realmente desea eliminarlos a todos?", "Baja de Accesos", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            iIndex = 0
            iDel = 0
            bAllDeleted = False
            ' The index advances only past unchecked rows or failed deletions. After a successful
            ' delete the row is removed, so the next row moves into the same index. Example with A
            ' and B checked and C not: A goes, B moves to 0 and goes, C moves to 0 and is skipped,
            ' the index becomes 1 and the loop ends. If every row is deleted, the count becomes 0
            ' and 0 > -1 ends the loop.
            Do While bAllDeleted = False
                If lvAccesos.Items(iIndex).Checked Then
                    oAcceso.idAcceso = lvAccesos.Items(iIndex).Text
                    oAcceso.Codigo = lvAccesos.Items(iIndex).SubItems(1).Text
                    oAcceso.Descripcion = lvAccesos.Items(iIndex).SubItems(2).Text
                    Try
                        ' One audit object is reused for every row, so Antes is rewritten before
                        ' each write to describe only the record being deleted.
                        oAuditoria.Antes = "Des: " + oAcceso.Descripcion + ", Cod: " + oAcceso.Codigo + ", Id: " + CStr(oAcceso.idAcceso)
                        oCMD.CommandText = "delete from  accesosaccesos where idacceso = " + CStr(oAcceso.idAcceso)
                        oCMD.Connection = oCNX
                        If oCNX.State = ConnectionState.Closed Then
                            oCNX.Open()
                        End If
                        oCMD.ExecuteNonQuery()
                        iDel += 1
                        oCMD.CommandText = "delete from rel_acceso_registradores where idacceso  = " + CStr(oAcceso.idAcceso)
                        oCMD.ExecuteNonQuery()
                        lvAccesos.Items(iIndex).Remove()
                        fGrabarAuditoria(oAuditoria, oCNX, "pBorrarAcceso")
                    Catch ex As Exception
                        MessageBox.Show("Error al eliminar el acceso = " + ex.Message, "Rutina pBorrarAcceso al borrar varios acceso")
                        MessageBox.Show(oCMD.CommandText)
                        ' Skipping past a row that failed to delete keeps the loop from retrying
                        ' the same checked row forever.
                        iIndex += 1
                    End Try

                Else
                    iIndex += 1
                End If
                If iIndex > lvAccesos.Items.Count - 1 Then
                    bAllDeleted = True
                End If
            Loop
            ' iDel is counted right after the access row is deleted, so it includes rows whose
            ' link deletion or audit write then failed.
            If iDel > 0 Then
                MessageBox.Show("Se han eliminado " + CStr(iDel) + " accesos de los seleccionados.", "Depuracion de Accesos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            If MessageBox.Show("Esta seguro que desea borrar el Acceso " + oAcceso.Descripcion + "?", "Confirmacion de borrado", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    oAuditoria.Antes = "Des: " + oAcceso.Descripcion + ", Cod: " + oAcceso.Codigo
                    oCMD.CommandText = "delete from  accesosaccesos where idacceso = " + CStr(oAcceso.idAcceso)
                    oCMD.Connection = oCNX
                    If oCNX.State = ConnectionState.Closed Then
                        oCNX.Open()
                    End If
                    oCMD.ExecuteNonQuery()
                    oCMD.CommandText = "delete from rel_acceso_registradores where idacceso  = " + CStr(oAcceso.idAcceso)
                    oCMD.ExecuteNonQuery()
                    fGrabarAuditoria(oAuditoria, oCNX, "pBorrarAcceso")
                Catch ex As Exception
                    MessageBox.Show("Error al eliminar el Acceso = " + ex.Message + " cmd: " + oCMD.CommandText, "Rutina pBorrarAcceso al borrar 1 acceso")
                End Try
            End If
        End If

        ' After any deletion the focused row, or row 0 if none, becomes the current record.
        pCargarListaAccesos("select * from accesosaccesos order by acc_descripcion", lvAccesos)
        pSeleccionarAcceso(True)
        If lvAccesos.Items.Count > 0 Then
            pMostrarAcceso()
        End If
        oAcceso.Operacion = tVIEW
    End Sub
    ''' <summary>
    ''' Cambio is cleared when editing starts, so only changes made from this point on cause an
    ''' audit entry. The record is not reloaded here, so callers show it first.
    ''' </summary>
    Private Sub pEditarAcceso()
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        oAcceso.Operacion = tEDIT
        oAcceso.Cambio = False
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
    Private Sub txtCodigo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo.TextChanged
        ' This also fires when code fills the box, which is why loading routines clear Cambio
        ' afterwards.
        oAcceso.Cambio = True
    End Sub
    Private Sub txtDescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcion.TextChanged
        oAcceso.Cambio = True
    End Sub
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarAcceso(True)

    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        pNuevoAcceso()
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarAcceso()
    End Sub
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarAcceso()
    End Sub
    Private Sub btnTodos_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        pNuevoAcceso()
    End Sub

    Private Sub tsmEditar_Click(sender As Object, e As EventArgs) Handles tsmEditar.Click
        pEditarAcceso()
    End Sub

    Private Sub tsmBorrar_Click(sender As Object, e As EventArgs) Handles tsmBorrar.Click
        pBorrarAcceso()
    End Sub

    Private Sub tsmGrabar_Click(sender As Object, e As EventArgs) Handles tsmGrabar.Click
        pGrabarAcceso(True)
    End Sub

    Private Sub tsmCancelar_Click(sender As Object, e As EventArgs) Handles tsmCancelar.Click
        pCancelarAcceso()
    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub cmNuevo_Click(sender As Object, e As EventArgs) Handles cmNuevo.Click
        pNuevoAcceso()
    End Sub

    Private Sub cmEditar_Click(sender As Object, e As EventArgs) Handles cmEditar.Click
        pEditarAcceso()
    End Sub

    Private Sub cmBorrar_Click(sender As Object, e As EventArgs) Handles cmBorrar.Click
        pBorrarAcceso()
    End Sub

    Private Sub cmGrabar_Click(sender As Object, e As EventArgs) Handles cmGrabar.Click
        pGrabarAcceso(True)
    End Sub

    Private Sub cmSalir_Click(sender As Object, e As EventArgs) Handles cmSalir.Click
        Me.Close()
    End Sub

    Private Sub cmCancelar_Click(sender As Object, e As EventArgs) Handles cmCancelar.Click
        pCancelarAcceso()
    End Sub

    Private Sub lvSeleccionados_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvSeleccionados.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The order matters: the record is loaded first, and pEditarAcceso then clears the Cambio that
    ''' loading set.
    ''' </summary>
    Private Sub lvAccesos_DoubleClick(sender As Object, e As EventArgs) Handles lvAccesos.DoubleClick
        pSeleccionarAcceso(True)
        pMostrarAcceso()
        pEditarAcceso()
    End Sub

    ''' <summary>
    ''' Any change of selection drops an unsaved edit or insert and returns to view mode with the
    ''' newly focused record.
    ''' </summary>
    Private Sub lvAccesos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvAccesos.SelectedIndexChanged
        oAcceso.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarAcceso(True)
        pMostrarAcceso()
    End Sub

    ''' <summary>
    ''' Checks every row, which pBorrarAcceso then treats as a multiple deletion when more than one
    ''' row is checked.
    ''' </summary>
    Private Sub ToolStripLabel4_Click(sender As Object, e As EventArgs) Handles ToolStripLabel4.Click
        Dim iRow As Integer
        For iRow = 0 To lvAccesos.Items.Count - 1
            lvAccesos.Items(iRow).Checked = True
        Next
    End Sub

    Private Sub ToolStripLabel5_Click(sender As Object, e As EventArgs) Handles ToolStripLabel5.Click
        Dim iRow As Integer
        For iRow = 0 To lvAccesos.Items.Count - 1
            lvAccesos.Items(iRow).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Single quotes are doubled before being placed inside the LIKE text, so "a'b" becomes "a''b".
    ''' For ID, a value that does not parse leaves lId at 0 and searches for idacceso = 0. Any other
    ''' choice in the combo box applies no filter.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim sSQL As String
        Dim sBuscar As String = Replace(txtBuscar.Text, "'", "''")
        Dim lId As Long
        sSQL = "select * from accesosaccesos"
        If cbBuscarPor.Text = "Descripcion" Then
            sSQL += " where acc_descripcion like '%" + sBuscar + "%'"
        ElseIf cbBuscarPor.Text = "Codigo" Then
            sSQL += " where acc_codigo like '%" + sBuscar + "%'"
        ElseIf cbBuscarPor.Text = "ID" Then
            Long.TryParse(txtBuscar.Text, lId)
            sSQL += " where idacceso = " + CStr(lId)
        End If
        sSQL += " order by acc_descripcion"
        pCargarListaAccesos(sSQL, lvAccesos)
    End Sub

    ''' <summary>
    ''' Moves each selected available device into the chosen list. Index 0 is taken every time
    ''' because each removal shrinks SelectedItems. Each item is removed before it is added, because
    ''' a ListViewItem cannot belong to two lists at once. Only the lists change here; the database
    ''' is updated when the record is saved.
    ''' </summary>
    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        Dim oItem As New ListViewItem

        If lvDisponibles.SelectedItems.Count > 0 Then
            Do While lvDisponibles.SelectedItems.Count > 0
                oItem = lvDisponibles.SelectedItems(0)
                lvDisponibles.SelectedItems(0).Remove()
                lvSeleccionados.Items.Add(oItem)
            Loop
        End If
        ' Cambio is set even when nothing was selected, so a save in edit or new mode will still
        ' write an audit record.
        oAcceso.Cambio = True
    End Sub

    ''' <summary>
    ''' This is the reverse move, from the chosen list back to the available devices, using the same
    ''' remove-then-add order.
    ''' </summary>
    Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles ButtonX2.Click
        Dim oItem As New ListViewItem

        If lvSeleccionados.SelectedItems.Count > 0 Then
            Do While lvSeleccionados.SelectedItems.Count > 0
                oItem = lvSeleccionados.SelectedItems(0)
                lvSeleccionados.SelectedItems(0).Remove()
                lvDisponibles.Items.Add(oItem)
            Loop
        End If
        oAcceso.Cambio = True
    End Sub
End Class
