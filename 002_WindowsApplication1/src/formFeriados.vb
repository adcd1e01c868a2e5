''' <summary>
''' Lists the rows of the feriados table and lets the user search, sort, add, edit and delete them,
''' writing an audit record for each change. The shared oFeriado object carries the current row:
''' selecting a list item copies its columns into it, pMostrarFeriado copies it into the edit
''' controls, and pGrabarFeriado copies the controls back before saving. oFeriado.Operacion holds
''' the mode (tVIEW, tNEW or tEDIT). oFeriado.Cambio is raised by the edit controls' change events,
''' so a save is audited only when something changed. Every enabling step first runs
''' pInhabilitarControles to disable everything, then re-enables only what the pABM permission
''' allows.
''' </summary>
Public Class formFeriados

    Private Sub btnSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub
    ''' <summary>
    ''' Builds the initial state: search field choices, the full list and the first displayed row,
    ''' with controls enabled according to the logged-in user's permission.
    ''' </summary>
    Private Sub formFeriados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)
        cbBuscar.Items.Clear()
        cbBuscar.Items.Add("Descripcion")
        cbBuscar.Items.Add("Fecha")
        cbBuscar.Text = "Descripcion"
        ' fer_fechastr holds a yyyymmdd key (see pGrabarFeriado), so a descending text sort puts
        ' the newest holiday first.
        pCargarFeriados("select * from feriados order by fer_fechastr desc", Me.lvFeriados)
        ' With an empty table there is no row to copy into oFeriado or show, so the edit controls
        ' keep their designer values.
        If lvFeriados.Items.Count > 0 Then
            pSeleccionarFeriado(True)
            pMostrarFeriado()
        End If
        pInhabilitarControles()
        pHabilitarControles()
        ' Showing the row fires the change handlers, which set Cambio; it is cleared last so that
        ' loading the form alone never counts as an edit.
        oFeriado.Cambio = False
    End Sub

    ''' <summary>
    ''' Copies one list row into oFeriado. The columns are fixed: 0 ID, 1 Fecha, 2 Descripcion, 3
    ''' PagaHsFeriado, 4 PagaHsNormales, 5 CruzaDia. True takes the focused row, or row 0 when no
    ''' item has focus. False looks up the row whose ID matches oFeriado.IDFeriado and selects it;
    ''' this is how a saved record is found again after the list is reloaded.
    ''' </summary>
    Private Sub pSeleccionarFeriado(bItmFocused As Boolean)
        Dim iIndice As Integer
        If lvFeriados.Items.Count > 0 Then
            If bItmFocused Then
                Try
                    iIndice = lvFeriados.FocusedItem.Index
                Catch ex As NullReferenceException
                    iIndice = 0
                End Try
            Else
                ' If no row has the ID, iIndice keeps its Integer default of 0 and the first row
                ' is copied.
                For I As Integer = 0 To lvFeriados.Items.Count - 1
                    If lvFeriados.Items.Item(I).Text = oFeriado.IDFeriado Then
                        iIndice = lvFeriados.Items.Item(I).Index
                        lvFeriados.Items.Item(I).Selected = True
                    End If
                Next
            End If
            oFeriado.IDFeriado = lvFeriados.Items.Item(iIndice).Text
            oFeriado.Fecha = lvFeriados.Items.Item(iIndice).SubItems(1).Text
            oFeriado.Descripcion = lvFeriados.Items.Item(iIndice).SubItems(2).Text
            oFeriado.PagaHsFeriado = lvFeriados.Items.Item(iIndice).SubItems(3).Text
            oFeriado.PagaHsNormales = lvFeriados.Items.Item(iIndice).SubItems(4).Text
            oFeriado.CruzaDia = lvFeriados.Items.Item(iIndice).SubItems(5).Text

        End If
    End Sub
    ''' <summary>
    ''' Builds a filtered query from the search combo and text. Empty text loads the whole table.
    ''' Any combo text other than the two known fields is reset to Descripcion.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim strBusq As String = "select * from feriados"
        If txtDato.Text <> "" Then
            If cbBuscar.Text = "Descripcion" Then
                ' Single quotes are doubled so they stay literal inside the SQL string, for
                ' example O'Neil becomes 'O''Neil'.
                strBusq = strBusq + " where fer_descripcion like  '%" & txtDato.Text.Replace("'", "''") & "%'"
            ElseIf cbBuscar.Text = "Fecha" Then
                strBusq = strBusq + " where fer_fecha like '%" & txtDato.Text.Replace("'", "''") & "%'"
            Else
                cbBuscar.Text = "Descripcion"
                strBusq = strBusq + " where fer_descripcion like  '%" & txtDato.Text.Replace("'", "''") & "%'"
            End If
        End If
        ' Search results are sorted ascending by the yyyymmdd key, unlike the descending order
        ' used at load.
        strBusq = strBusq + " order by fer_FechaStr"
        pCargarFeriados(strBusq, Me.lvFeriados)
    End Sub
    ''' <summary>
    ''' Re-runs the current search filter with an order chosen by the clicked column, so sorting
    ''' keeps the filter. Only columns 0 to 2 sort; clicks on the flag columns are ignored.
    ''' </summary>
    Private Sub lvFeriados_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvFeriados.ColumnClick
        If e.Column = 0 Or e.Column = 1 Or e.Column = 2 Then
            Dim strSQL As String = "select * from feriados"
            If txtDato.Text <> "" Then
                If cbBuscar.Text = "Descripcion" Then
                    strSQL = strSQL + " where fer_descripcion like  '%" & txtDato.Text.Replace("'", "''") & "%'"
                ElseIf cbBuscar.Text = "Fecha" Then
                    strSQL = strSQL + " where fer_fecha like '%" & txtDato.Text.Replace("'", "''") & "%'"
                Else
                    cbBuscar.Text = "Descripcion"
                    strSQL = strSQL + " where fer_descripcion like  '%" & txtDato.Text.Replace("'", "''") & "%'"
                End If
            End If
            If e.Column = 0 Then
                strSQL = strSQL + " order by idferiado"
            ElseIf e.Column = 1 Then
                strSQL = strSQL + " order by fer_FechaStr"
            ElseIf e.Column = 2 Then
                strSQL = strSQL + " order by fer_descripcion"
            End If
            pCargarFeriados(strSQL, Me.lvFeriados)
        End If
    End Sub
    Private Sub lvFeriados_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvFeriados.MouseDoubleClick
        pEditarFeriado()
    End Sub
    ''' <summary>
    ''' Any change of selection drops a pending new or edit, reads the newly focused row into
    ''' oFeriado and shows it.
    ''' </summary>
    Private Sub lvFeriados_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvFeriados.SelectedIndexChanged
        pInhabilitarControles()
        oFeriado.Operacion = tVIEW
        pSeleccionarFeriado(True)
        pHabilitarControles()
        pMostrarFeriado()
    End Sub
    ''' <summary>
    ''' Validates the description, builds the before and after audit text, copies the controls into
    ''' oFeriado and calls the add or edit routine according to Operacion. On success it reloads the
    ''' list and reselects the saved row by ID.
    ''' </summary>
    Private Sub pGrabarFeriado()
        Dim iReturn As Integer
        Dim Auditoria As New cAuditoria
        Dim oPar As New OleDb.OleDbCommand
        ' Validation runs before oFeriado is touched, so a rejected save leaves the current record
        ' and the mode unchanged.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No puede dejar en blanco el campo Descripcion", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtDescripcion.Select()
            Exit Sub
        ElseIf txtDescripcion.Text.Length > 20 Then
            MessageBox.Show("El campo Descripcion solo admite 20 caracteres.", "Reingrese", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtDescripcion.Select()
            Exit Sub
        End If
        Auditoria.Usuario = oUsuarioLogueado.id
        Auditoria.Fecha = Now
        Auditoria.Funcion = "Feriados"
        ' The audit "before" text is taken here, while oFeriado still holds the values last read
        ' from the list.
        Auditoria.Antes = "Des: " & oFeriado.Descripcion & ", Fec: " & oFeriado.Fecha & _
        ", PExt: " & oFeriado.PagaHsFeriado & ", PNor: " & oFeriado.PagaHsNormales & _
        ", CD: " & oFeriado.CruzaDia
        oFeriado.Descripcion = txtDescripcion.Text
        ' Takes the first 10 characters of the picker's date string, which is the date part when
        ' the culture prints it as dd/mm/yyyy.
        oFeriado.Fecha = Mid(dtpFecha.Value.ToString, 1, 10)
        ' Rearranges the date into a sortable key. In a dd/mm/yyyy string, characters 7-10 are the
        ' year, 4-5 the month and 1-2 the day, so the key reads yyyymmdd and text order matches
        ' date order.
        oFeriado.FechaStr = Mid(oFeriado.Fecha, 7, 4) & Mid(oFeriado.Fecha, 4, 2) & Mid(oFeriado.Fecha, 1, 2)
        ' Each flag is stored as "S" or "N"; pMostrarFeriado checks a box only for "S".
        If chkHsNormales.Checked = True Then
            oFeriado.PagaHsNormales = "S"
        Else
            oFeriado.PagaHsNormales = "N"
        End If
        If chkHsFeriado.Checked = True Then
            oFeriado.PagaHsFeriado = "S"
        Else
            oFeriado.PagaHsFeriado = "N"
        End If
        If chkCruceDia.Checked = True Then
            oFeriado.CruzaDia = "S"
        Else
            oFeriado.CruzaDia = "N"
        End If
        Auditoria.Despues = "Des: " & oFeriado.Descripcion & ", Fec: " & oFeriado.Fecha & _
        ", PExt: " & oFeriado.PagaHsFeriado & ", PNor: " & oFeriado.PagaHsNormales & _
        ", CD: " & oFeriado.CruzaDia
        ' A new record has no previous state, so the audit "before" text is cleared.
        If oFeriado.Operacion = tNEW Then
            Auditoria.Operacion = "Alta"
            Auditoria.Antes = ""
            iReturn = fAltaFeriado(oCNX, oFeriado)
            If iReturn = 0 Then
                MessageBox.Show("Alta exitosa")
            Else
                ' eCODIGO (duplicate date) and eDES (duplicate description) exit early with
                ' Operacion unchanged, so the user can correct the field and save again in the
                ' same mode.
                If iReturn = eCODIGO Then
                    MessageBox.Show("La fecha que intenta ingresar ya existe.", "Reingrese", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    dtpFecha.Select()
                    Exit Sub
                ElseIf iReturn = eDES Then
                    MessageBox.Show("La Descripcion que intenta ingresar ya existe.", "Reingrese", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDescripcion.Select()
                    Exit Sub
                ElseIf iReturn = eDESCONOCIDO Then
                    MessageBox.Show("desconocido")
                End If
            End If
        ElseIf oFeriado.Operacion = tEDIT Then
            Auditoria.Operacion = "Edicion"
            iReturn = fEditarferiado(oCNX, oFeriado)
            If iReturn = 0 Then
                MessageBox.Show("Se modificaron con exito los datos del feriado")
            Else
                If iReturn = eDES Then
                    MessageBox.Show("La Descripcion que intenta ingresar ya existe.", "Reingrese", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDescripcion.Select()
                    Exit Sub
                ElseIf iReturn = eDESCONOCIDO Then
                    MessageBox.Show("desconocido")
                End If
            End If
        End If
        ' The list is reloaded first so that pSeleccionarFeriado(False) can find the saved ID
        ' among the fresh rows.
        If iReturn = 0 Then
            pCargarFeriados("select * from feriados order by fer_fechastr", Me.lvFeriados)
            ' The audit row is written only if a change handler set Cambio during this session.
            If oFeriado.Cambio = True Then
                fGrabarAuditoria(Auditoria, oCNX, "pGrabarFeriado")
            End If
            pInhabilitarControles()
            pSeleccionarFeriado(False)
            pHabilitarControles()
            pMostrarFeriado()
        End If
        ' Reached on success and on unknown failures; the duplicate-value exits above skip it.
        oFeriado.Operacion = tVIEW
    End Sub
    ''' <summary>
    ''' Enables the data panel and the save and cancel entries in the button, tsm and cm groups,
    ''' only for users with pABM. It never disables anything, so callers run pInhabilitarControles
    ''' first.
    ''' </summary>
    Public Sub pHabilitarControlesEdicion()
        If oUsuarioLogueado.PermisoFeriados = pABM Then
            Me.panelDatos.Enabled = True
            Me.btnGrabar.Enabled = True
            Me.btnCancelar.Enabled = True
            Me.tsmGrabar.Enabled = True
            Me.cmGrabar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Enables the new, delete and edit entries for pABM users. For any other permission,
    ''' everything stays as pInhabilitarControles left it, which is read-only.
    ''' </summary>
    Public Sub pHabilitarControles()
        If oUsuarioLogueado.PermisoFeriados = pABM Then
            Me.btnNuevo.Enabled = True
            Me.btnBorrar.Enabled = True
            Me.tsmNuevo.Enabled = True
            Me.tsmBorrar.Enabled = True
            Me.tsmEditar.Enabled = True
            Me.cmNuevo.Enabled = True
            Me.cmBorrar.Enabled = True
            Me.cmEditar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Baseline state shared by every mode switch. txtID is disabled here and none of the enabling
    ''' routines turns it back on.
    ''' </summary>
    Public Sub pInhabilitarControles()
        Me.txtID.Enabled = False
        Me.panelDatos.Enabled = False
        Me.btnGrabar.Enabled = False
        Me.btnCancelar.Enabled = False
        Me.btnNuevo.Enabled = False
        Me.btnBorrar.Enabled = False
        Me.tsmGrabar.Enabled = False
        Me.tsmNuevo.Enabled = False
        Me.tsmBorrar.Enabled = False
        Me.tsmEditar.Enabled = False
        Me.cmGrabar.Enabled = False
        Me.cmNuevo.Enabled = False
        Me.cmBorrar.Enabled = False
        Me.cmEditar.Enabled = False
    End Sub
    ''' <summary>
    ''' Copies oFeriado into the controls. The string Fecha is converted implicitly when assigned to
    ''' the picker. Setting these controls fires the change handlers that raise Cambio.
    ''' </summary>
    Public Sub pMostrarFeriado()
        Me.txtID.Text = oFeriado.IDFeriado
        Me.txtDescripcion.Text = oFeriado.Descripcion
        Me.dtpFecha.Value = oFeriado.Fecha
        If oFeriado.PagaHsNormales = "S" Then
            Me.chkHsNormales.Checked = True
        Else
            Me.chkHsNormales.Checked = False
        End If
        If oFeriado.PagaHsFeriado = "S" Then
            Me.chkHsFeriado.Checked = True
        Else
            Me.chkHsFeriado.Checked = False
        End If
        If oFeriado.CruzaDia = "S" Then
            Me.chkCruceDia.Checked = True
        Else
            Me.chkCruceDia.Checked = False
        End If
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs)
        pNuevoFeriado()
    End Sub
    ''' <summary>
    ''' Sets the mode before clearing the controls, so that pGrabarFeriado will take the add path.
    ''' </summary>
    Private Sub pNuevoFeriado()
        oFeriado.Operacion = tNEW
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        pLimpiarControles()
    End Sub
    ''' <summary>
    ''' Resets the edit controls to a blank record dated now; this also runs after the last row is
    ''' deleted.
    ''' </summary>
    Private Sub pLimpiarControles()
        Me.txtID.Text = ""
        Me.dtpFecha.Value = Now
        Me.txtDescripcion.Text = ""
        Me.chkHsNormales.Checked = False
        Me.chkHsFeriado.Checked = False
        Me.chkCruceDia.Checked = False
    End Sub
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs)
        pBorrarFeriado()
    End Sub
    ''' <summary>
    ''' Deletes holidays and writes one "Baja" audit row per deletion. With more than one checked
    ''' item it asks once and deletes every checked row. Otherwise it deletes the record held in
    ''' oFeriado, which is the selected row, not the checked one. Afterwards it reports the count
    ''' and reloads the list.
    ''' </summary>
    Private Sub pBorrarFeriado()
        Dim oPar As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim I As Integer
        Dim iCantDeleteados As Integer
        Dim Fin As Boolean
        Dim Auditoria As New cAuditoria

        Auditoria.Usuario = oUsuarioLogueado.id
        Auditoria.Fecha = Now
        Auditoria.Funcion = "Feriados"
        Auditoria.Operacion = "Baja"
        Try
            oPar.Connection = oCNX
            ' The shared connection is opened only when it is closed. If opening fails, nothing is
            ' deleted.
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
        Catch ex As OleDb.OleDbException
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        If lvFeriados.CheckedIndices.Count > 1 Then
            If MessageBox.Show("Hay mas de un feriado seleccionado. Realmente desdea eliminarlos a todos?", "Baja de feriados", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                I = 0
                iCantDeleteados = 0
                Fin = False
                Do While Fin = False
                    If lvFeriados.Items.Item(I).Checked = True Then
                        oFeriado.IDFeriado = lvFeriados.Items.Item(I).Text
                        oFeriado.Fecha = lvFeriados.Items.Item(I).SubItems(1).Text
                        oFeriado.Descripcion = Me.lvFeriados.Items.Item(I).SubItems(2).Text
                        Auditoria.Antes = "Des: " & oFeriado.Descripcion & ", Fec: " & oFeriado.Fecha
                        Try
                            oPar.CommandText = "delete from feriados where idferiado = " & oFeriado.IDFeriado
                            oPar.ExecuteNonQuery()
                            fGrabarAuditoria(Auditoria, oCNX, "pBorrarFeriado")
                            iCantDeleteados = iCantDeleteados + 1
                            lvFeriados.Items.Item(I).Remove()
                        Catch ex As OleDb.OleDbException
                            MessageBox.Show(ex.Message)
                            I = I + 1
                        End Try
                    Else
                        I = I + 1
                    End If
                    ' Once rows are removed the count shrinks; for example, after removing the
                    ' last remaining item the count is 0 and I=0 exceeds -1, which ends the loop.
                    If I > lvFeriados.Items.Count - 1 Then
                        Fin = True
                    End If
                Loop
            End If
        Else
            If MessageBox.Show("Realmente desea borrar a la feraido " & oFeriado.Descripcion, "Confirmacion de borrado", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                Try
                    oPar.CommandText = "delete from feriados where idferiado  = " & oFeriado.IDFeriado
                    oPar.ExecuteNonQuery()
                    iCantDeleteados = iCantDeleteados + 1
                    Auditoria.Usuario = oUsuarioLogueado.id
                    Auditoria.Fecha = Now
                    Auditoria.Funcion = "Feriados"
                    Auditoria.Operacion = "Baja"
                    Auditoria.Antes = "Des: " & oFeriado.Descripcion & ", Fec: " & oFeriado.Fecha
                    fGrabarAuditoria(Auditoria, oCNX, "pBorrarFeriado")
                Catch ex As OleDb.OleDbException
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If
        ' The list is refreshed only when something was deleted. If the table became empty, the
        ' controls are cleared instead of showing a row.
        If iCantDeleteados > 0 Then
            If iCantDeleteados > 1 Then
                MessageBox.Show("Se han eliminado " & iCantDeleteados & " feraidos de los seleccionados.", "Baja de feriados", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente el feriado", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            oFeriado.Operacion = tVIEW
            pCargarFeriados("select * from feriados order by fer_fechastr", lvFeriados)
            pSeleccionarFeriado(True)
            If lvFeriados.Items.Count > 0 Then
                pMostrarFeriado()
            Else
                pLimpiarControles()
            End If
        End If
    End Sub
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs)
        pGrabarFeriado()
    End Sub
    Private Sub NuevoFeriadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        pNuevoFeriado()
    End Sub
    Private Sub EditarFeriadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmEditar.Click
        pEditarFeriado()
    End Sub
    ''' <summary>
    ''' Fields are not reloaded here; the edit starts from whatever pMostrarFeriado last displayed.
    ''' </summary>
    Private Sub pEditarFeriado()
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        oFeriado.Operacion = tEDIT
    End Sub
    Private Sub BorrarFeriadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmBorrar.Click
        pBorrarFeriado()
    End Sub
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub NuevoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cmNuevo.Click
        pNuevoFeriado()
    End Sub
    Private Sub EditarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cmEditar.Click
        pEditarFeriado()
    End Sub
    Private Sub BorrarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cmBorrar.Click
        pBorrarFeriado()
    End Sub
    ''' <summary>
    ''' Returns to view mode. Only a cancelled new record needs the display restored, because
    ''' pNuevoFeriado cleared the controls, so the focused row is read back and shown.
    ''' </summary>
    Public Sub pCancelarFeriado()
        pInhabilitarControles()
        pHabilitarControles()
        ' The list gets focus before pSeleccionarFeriado reads FocusedItem.
        Me.lvFeriados.Select()
        If oFeriado.Operacion = tNEW Then
            pSeleccionarFeriado(True)
            pMostrarFeriado()
        End If
        oFeriado.Operacion = tVIEW
    End Sub
    Private Sub btnSalir_Click_1(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Private Sub btnBorrar_Click_1(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarFeriado()
    End Sub
    Private Sub btnCancelar_Click_1(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarFeriado()
    End Sub
    Private Sub btnGrabar_Click_1(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarFeriado()
    End Sub
    Private Sub btnNuevo_Click_1(sender As Object, e As EventArgs) Handles btnNuevo.Click
        pNuevoFeriado()
    End Sub
    Private Sub cmGrabar_Click(sender As Object, e As EventArgs) Handles cmGrabar.Click
        pGrabarFeriado()
    End Sub
    Private Sub CancelarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem1.Click
        pCancelarFeriado()
    End Sub
    Private Sub tsmCancelar_Click(sender As Object, e As EventArgs) Handles tsmCancelar.Click
        pCancelarFeriado()
    End Sub
    Private Sub tsmGrabar_Click(sender As Object, e As EventArgs) Handles tsmGrabar.Click
        pGrabarFeriado()
    End Sub
    ''' <summary>
    ''' Checks every row; checked rows drive the multi-row delete in pBorrarFeriado.
    ''' </summary>
    Private Sub lblTodos_Click(sender As Object, e As EventArgs) Handles lblTodos.Click
        For I As Integer = 0 To Me.lvFeriados.Items.Count - 1
            Me.lvFeriados.Items.Item(I).Checked = True
        Next
    End Sub
    Private Sub lblNinguno_Click(sender As Object, e As EventArgs) Handles lblNinguno.Click
        For I As Integer = 0 To Me.lvFeriados.Items.Count - 1
            Me.lvFeriados.Items.Item(I).Checked = False
        Next
    End Sub
    ''' <summary>
    ''' This handler and the ones below mark oFeriado as changed, which pGrabarFeriado uses to
    ''' decide whether to write the audit row.
    ''' </summary>
    Private Sub dtpFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpFecha.ValueChanged
        oFeriado.Cambio = True
    End Sub

    Private Sub txtDescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcion.TextChanged
        oFeriado.Cambio = True
    End Sub

    Private Sub chkHsNormales_CheckedChanged(sender As Object, e As EventArgs) Handles chkHsNormales.CheckedChanged
        oFeriado.Cambio = True
    End Sub

    Private Sub chkHsFeriado_CheckedChanged(sender As Object, e As EventArgs) Handles chkHsFeriado.CheckedChanged
        oFeriado.Cambio = True
    End Sub

End Class
