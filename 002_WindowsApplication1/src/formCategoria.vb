''' <summary>
''' Maintains the categorias table from a Windows form: a list view shows the rows, a data panel
''' shows the selected one, and buttons, main-menu items and context-menu items all route to the
''' same new, edit, save, cancel and delete procedures. The shared oCategoria object carries the
''' current row between them: pSeleccionarCategoria copies a list row into it, pMostrarCategoria
''' copies it into the controls, and pGrabarCategoria copies the controls back before saving. Each
''' mode change first disables all actions with pInhabilitarControles and then re-enables the set
''' for that mode, so those two calls must stay in that order. Editing actions are enabled only when
''' the logged-in user's category permission equals pABM.
''' </summary>
Public Class formCategoria

    ''' <summary>
    ''' Order matters: the list is loaded before a row is picked, and the row is picked before it is
    ''' shown in the panel.
    ''' </summary>
    Private Sub formCategoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)

        pInhabilitarControles()
        pHabilitarControles()
        pCargarCategorias("select * from categorias order by cat_descripcion", lvCategorias)
        pSeleccionarCategoria(True)
        pMostrarCategoria()

        ' The search combo offers a single field; the search and column-click handlers force it
        ' back to this value if it holds anything else.
        cbBuscar.Items.Clear()
        cbBuscar.Items.Add("Descripcion")

        cbBuscar.Text = "Descripcion"

        ' Showing a category writes into txtDescripcion and the check boxes, whose change handlers
        ' set Cambio to True; it is cleared here so the form starts out unchanged.
        oCategoria.Cambio = False
    End Sub

    ''' <summary>
    ''' Disables every action in all three places (buttons, main menu, context menu) and locks the
    ''' data panel; callers then re-enable what the new mode allows.
    ''' </summary>
    Private Sub pInhabilitarControles()

        txtID.Enabled = False
        panelDatos.Enabled = False

        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnNueva.Enabled = False
        btnBorrar.Enabled = False

        tsmGrabar.Enabled = False
        tsmCancelar.Enabled = False
        tsmNueva.Enabled = False
        tsmBorrar.Enabled = False
        tsmEditar.Enabled = False

        cmGrabar.Enabled = False
        cmCancelar.Enabled = False
        cmNueva.Enabled = False
        cmBorrar.Enabled = False
        cmEditar.Enabled = False
    End Sub

    Private Sub pHabilitarControles()
        ' Only users whose category permission equals pABM get new, delete and edit; grabar and
        ' cancelar stay off until editing begins.
        If oUsuarioLogueado.PermisoCategorias = pABM Then
            btnNueva.Enabled = True
            btnBorrar.Enabled = True
            tsmNueva.Enabled = True
            tsmBorrar.Enabled = True
            tsmEditar.Enabled = True

            cmNueva.Enabled = True
            cmBorrar.Enabled = True
            cmEditar.Enabled = True
        End If
        ' Returns focus to the list after the enabled actions change.
        lvCategorias.Select()
    End Sub

    ''' <summary>
    ''' Unlocks the data panel and the save and cancel actions; it only adds to the current state,
    ''' so call pInhabilitarControles first or new, delete and edit would remain active while
    ''' editing.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()

        panelDatos.Enabled = True

        btnGrabar.Enabled = True
        btnCancelar.Enabled = True

        tsmGrabar.Enabled = True
        tsmCancelar.Enabled = True

        cmGrabar.Enabled = True
        cmCancelar.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies oCategoria into the panel. Each flag is checked only when its value is exactly "S";
    ''' "N", an empty string or any other value unchecks it, so a blank new category shows all boxes
    ''' cleared.
    ''' </summary>
    Private Sub pMostrarCategoria()

        txtID.Text = oCategoria.IDCategoria
        txtDescripcion.Text = oCategoria.Descripcion

        If oCategoria.ControlAusencia = "S" Then
            chkAusencia.Checked = True
        Else
            chkAusencia.Checked = False
        End If
        If oCategoria.ControlTarde = "S" Then
            chkTarde.Checked = True
        Else
            chkTarde.Checked = False
        End If
        If oCategoria.ControlAnticipado = "S" Then
            chkAnticipado.Checked = True
        Else
            chkAnticipado.Checked = False
        End If
        If oCategoria.ControlPausa = "S" Then
            chkPausa.Checked = True
        Else
            chkPausa.Checked = False
        End If
        If oCategoria.ControlPSP = "S" Then
            chkPSP.Checked = True
        Else
            chkPSP.Checked = False
        End If
        If oCategoria.ControlFeriado = "S" Then
            chkFeriado.Checked = True
        Else
            chkFeriado.Checked = False
        End If
        If oCategoria.ControlFranco = "S" Then
            chkFranco.Checked = True
        Else
            chkFranco.Checked = False
        End If

        If oCategoria.ControlPausaHorario = "S" Then
            chkPausaHorario.Checked = True
        Else
            chkPausaHorario.Checked = False
        End If

    End Sub
    Private Sub pSeleccionarCategoria(bItmFocused As Boolean)

        Dim I As Integer
        If lvCategorias.Items.Count > 0 Then
            Dim J As Integer
            If bItmFocused Then
                Try
                    ' FocusedItem is Nothing when no row has focus; the caught
                    ' NullReferenceException falls back to the first row, index 0.
                    I = lvCategorias.FocusedItem.Index
                Catch ex As NullReferenceException
                    I = 0
                End Try

            Else
                '   busco el ultimo seleccionado dentro del list viw
                For J = 0 To lvCategorias.Items.Count - 1
                    ' Comparison is on the row's displayed text; the loop does not stop at a
                    ' match, so if several rows matched, the last one would be used.
                    If lvCategorias.Items(J).Text = oCategoria.IDCategoria Then
                        I = lvCategorias.Items(J).Index
                        lvCategorias.Items(I).Selected = True
                    End If
                Next
            End If

            ' Relies on the list columns coming in this order: ID, description, then the flags at
            ' 2 to 8. ControlFranco has no list column, so it is read from the category's row.
            oCategoria.IDCategoria = lvCategorias.Items(I).Text
            oCategoria.Descripcion = lvCategorias.Items(I).SubItems(1).Text
            oCategoria.ControlAusencia = lvCategorias.Items(I).SubItems(2).Text
            oCategoria.ControlTarde = lvCategorias.Items(I).SubItems(3).Text
            oCategoria.ControlAnticipado = lvCategorias.Items(I).SubItems(4).Text
            oCategoria.ControlPSP = lvCategorias.Items(I).SubItems(5).Text
            oCategoria.ControlPausa = lvCategorias.Items(I).SubItems(6).Text
            oCategoria.ControlPausaHorario = lvCategorias.Items(I).SubItems(7).Text
            oCategoria.ControlFeriado = lvCategorias.Items(I).SubItems(8).Text
            ' This goes back to the database through fBuscarCategoria on the shared connection
            ' oCNX, one lookup for each row loaded.
            oCategoria.ControlFranco = fBuscarCategoria(oCategoria.IDCategoria, oCNX).ControlFranco
        Else
            ' -1 marks that there is no current category; pNuevaCategoria uses the same value.
            oCategoria.IDCategoria = -1
            oCategoria.Descripcion = ""
            oCategoria.ControlAusencia = ""
            oCategoria.ControlTarde = ""
            oCategoria.ControlAnticipado = ""
            oCategoria.ControlPSP = ""
            oCategoria.ControlPausa = ""
            oCategoria.ControlPausaHorario = ""
            oCategoria.ControlFeriado = ""
            oCategoria.ControlFranco = ""
        End If


    End Sub

    ''' <summary>
    ''' Switches to edit mode on the category already shown; oCategoria keeps its values, which
    ''' pGrabarCategoria uses as the before image for the audit.
    ''' </summary>
    Public Sub pEditarCategoria()

        pInhabilitarControles()
        pHabilitarControlesEdicion()
        oCategoria.Operacion = tEDIT
    End Sub
    ''' <summary>
    ''' Clears oCategoria, shows the blank values and sets the operation to tNEW so pGrabarCategoria
    ''' calls fAltaCategoria instead of fEditarCategoria.
    ''' </summary>
    Public Sub pNuevaCategoria()

        pInhabilitarControles()
        pHabilitarControlesEdicion()

        oCategoria.IDCategoria = -1
        oCategoria.Descripcion = ""
        oCategoria.ControlAusencia = ""
        oCategoria.ControlTarde = ""
        oCategoria.ControlAnticipado = ""
        oCategoria.ControlPSP = ""
        oCategoria.ControlPausa = ""
        oCategoria.ControlFeriado = ""
        oCategoria.ControlFranco = ""
        oCategoria.ControlPausaHorario = ""
        pMostrarCategoria()
        ' pMostrarCategoria has just written -1 into txtID; the box is blanked so no ID shows
        ' until the row is saved.
        txtID.Text = ""

        oCategoria.Operacion = tNEW
    End Sub
    ''' <summary>
    ''' Deletes categories with SQL DELETE statements on oCNX. With two or more checked rows it
    ''' deletes each checked row after one confirmation; with zero or one checked it deletes the
    ''' category held in oCategoria, which is the selected row, not the checked one.
    ''' </summary>
    Private Sub pBorrarCategoria()

        Dim vCmd As New OleDb.OleDbCommand
        Dim I As Integer
        Dim oFila As ListViewItem
        Dim Eliminado As Integer
        Dim Fin As Boolean

        Try
            vCmd.Connection = oCNX
            ' Opens the shared connection only if it is closed; a failure to open is shown and
            ' ends the delete before anything is asked.
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        If lvCategorias.CheckedIndices.Count > 1 Then
            If MessageBox.Show("Hay mas de una categoira seleccionada. Realmente desdea eliminarlas a todas?", "Baja de categoria", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            I = 0
            Eliminado = 0
            Fin = False

            While Not Fin
                If lvCategorias.Items(I).Checked Then
                    oCategoria.IDCategoria = lvCategorias.Items(I).Text
                    Try
                        vCmd.CommandText = "delete from categorias where idcategoria = " & oCategoria.IDCategoria
                        vCmd.ExecuteNonQuery()
                        Eliminado = Eliminado + 1
                        lvCategorias.Items(I).Remove()
                    Catch ex As OleDb.OleDbException
                        MessageBox.Show(ex.Message)
                        I = I + 1
                    End Try
                Else
                    I = I + 1
                End If
                If I > lvCategorias.Items.Count - 1 Then Fin = True
            End While
            ' The count reports only rows that were actually deleted, not every checked row.
            If Eliminado > 0 Then
                MessageBox.Show("Se eliminaron " & Eliminado & " categorias de las seleccionadas", "Depuracion de categorias", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            If MessageBox.Show("ESta seguro que desea eliminar la categoria '" & oCategoria.Descripcion & "' ?", "Baja de categoria", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then Exit Sub
            Try
                vCmd.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                vCmd.CommandText = "Delete from categorias where idcategoria = " & oCategoria.IDCategoria
                vCmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

        ' After a delete that was neither declined nor stopped by a connection error, the form
        ' returns to view mode.
        oCategoria.Operacion = tVIEW
        ' The list is reloaded only when rows remain in it; if the last rows were removed, the
        ' list stays empty and the panel is not refreshed.
        If lvCategorias.Items.Count > 0 Then
            pCargarCategorias("select * from categorias order by cat_descripcion", lvCategorias)
            pMostrarCategoria()
        End If
    End Sub

    ''' <summary>
    ''' Re-queries instead of sorting in memory: clicks on the first two columns rebuild the same
    ''' description filter as btnBuscar and order by ID (column 0) or description (column 1); other
    ''' columns are ignored.
    ''' </summary>
    Private Sub lvCategorias_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvCategorias.ColumnClick
        Dim s As String
        If e.Column = 0 Or e.Column = 1 Then
            If cbBuscar.Text = "" Or Not cbBuscar.Text = "Descripcion" Then
                cbBuscar.Text = "Descripcion"
            End If
            s = "select * from categorias"
            If txtDato.Text <> "" Then
                ' Single quotes are doubled for the SQL literal, so d'oro becomes like '%d''oro%'.
                s = s & " where cat_descripcion like '%" & txtDato.Text.Replace("'", "''") & "%'"
            End If
            If e.Column = 0 Then
                s = s & " order by idcategoria"
            ElseIf e.Column = 1 Then
                s = s & " order by cat_descripcion"
            End If
            pCargarCategorias(s, lvCategorias)
            pSeleccionarCategoria(True)
            pMostrarCategoria()
        End If
    End Sub
    Private Sub lvCategorias_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvCategorias.MouseDoubleClick
        ' Double-click starts editing only for users with the pABM permission; others just see the
        ' row.
        If oUsuarioLogueado.PermisoCategorias = pABM Then pEditarCategoria()
    End Sub
    ''' <summary>
    ''' Any selection change drops back to view mode and reloads the panel from the newly focused
    ''' row, so panel edits not yet saved are replaced.
    ''' </summary>
    Private Sub lvCategorias_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvCategorias.SelectedIndexChanged
        pInhabilitarControles()
        pHabilitarControles()

        pSeleccionarCategoria(True)
        pMostrarCategoria()

        oCategoria.Operacion = tVIEW
    End Sub
    ''' <summary>
    ''' Searches by description; an empty txtDato lists every category, ordered by description, and
    ''' the focused or first row is then shown.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim s As String
        If cbBuscar.Text = "" Or Not cbBuscar.Text = "Descripcion" Then
            cbBuscar.Text = "Descripcion"
        End If
        s = "select * from categorias"
        If txtDato.Text <> "" Then
            s = s & " where cat_descripcion like '%" & txtDato.Text.Replace("'", "''") & "%'"
        End If
        s = s & " order by cat_descripcion"
        pCargarCategorias(s, lvCategorias)
        pSeleccionarCategoria(True)
        pMostrarCategoria()
    End Sub
    ''' <summary>
    ''' Main menu, context menu and buttons each call the same procedures, so behaviour changes
    ''' belong in those procedures rather than in these handlers.
    ''' </summary>
    Private Sub NuevaCetegoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmNueva.Click
        pNuevaCategoria()
    End Sub

    Private Sub BorrarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmBorrar.Click
        pBorrarCategoria()
    End Sub

    Private Sub EditarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmEditar.Click
        pEditarCategoria()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs)
        pBorrarCategoria()
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs)
        pNuevaCategoria()
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub
    Private Sub NuevaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cmNueva.Click
        pNuevaCategoria()
    End Sub

    Private Sub BorrarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles cmBorrar.Click
        pBorrarCategoria()
    End Sub

    Private Sub EditarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles cmEditar.Click
        pEditarCategoria()
    End Sub

    ''' <summary>
    ''' Discards the panel's edits by reloading oCategoria from the focused list row rather than
    ''' restoring the values held before editing.
    ''' </summary>
    Public Sub pCancelarCategoria()

        pInhabilitarControles()
        pHabilitarControles()
        oCategoria.Operacion = tVIEW
        pSeleccionarCategoria(True)
        pMostrarCategoria()


    End Sub
    ''' <summary>
    ''' Copies the panel into oCategoria, saves it with fAltaCategoria when the operation is tNEW or
    ''' fEditarCategoria otherwise, and writes an audit record when the save returns 0. A return of
    ''' 0 means success and eDES a duplicate description; anything else is reported as an unknown
    ''' error.
    ''' </summary>
    Public Sub pGrabarCategoria()

        Dim Retorno As Integer
        Dim oAuditoria As cAuditoria = New cAuditoria
        Dim oCmd As New OleDb.OleDbCommand

        ' The before image is taken from oCategoria before the panel overwrites it, and only when
        ' something changed during an edit; for a new category Antes is left unset.
        If oCategoria.Cambio Then
            oAuditoria.Usuario = oUsuarioLogueado.id
            oAuditoria.Fecha = Now
            oAuditoria.Funcion = "Categorias"
            If oCategoria.Operacion = tEDIT Then
                oAuditoria.Antes = "Des: " & oCategoria.Descripcion & _
                ", SAnt " & oCategoria.ControlAnticipado & _
                ", Aus: " & oCategoria.ControlAusencia & _
                ", Fer: " & oCategoria.ControlFeriado & ", Fra: " & oCategoria.ControlFranco & _
                ", Pau: " & oCategoria.ControlPausa & ", PauH: " & oCategoria.ControlPausaHorario & ", PSP: " & oCategoria.ControlPSP & _
                ", Tar: " & oCategoria.ControlTarde
            End If
        End If
        ' Flags are stored as "S" for checked and "N" for unchecked, the same values
        ' pMostrarCategoria tests for.
        oCategoria.Descripcion = txtDescripcion.Text
        If chkAusencia.Checked Then
            oCategoria.ControlAusencia = "S"
        Else
            oCategoria.ControlAusencia = "N"
        End If
        If chkTarde.Checked Then
            oCategoria.ControlTarde = "S"
        Else
            oCategoria.ControlTarde = "N"
        End If
        If chkAnticipado.Checked Then
            oCategoria.ControlAnticipado = "S"
        Else
            oCategoria.ControlAnticipado = "N"
        End If
        If chkPSP.Checked Then
            oCategoria.ControlPSP = "S"
        Else
            oCategoria.ControlPSP = "N"
        End If
        If chkPausa.Checked Then
            oCategoria.ControlPausa = "S"
        Else
            oCategoria.ControlPausa = "N"
        End If
        If chkFeriado.Checked Then
            oCategoria.ControlFeriado = "S"
        Else
            oCategoria.ControlFeriado = "N"
        End If
        If chkFranco.Checked Then
            oCategoria.ControlFranco = "S"
        Else
            oCategoria.ControlFranco = "N"
        End If
        If chkPausaHorario.Checked Then
            oCategoria.ControlPausaHorario = "S"
        Else
            oCategoria.ControlPausaHorario = "N"
        End If
        ' Despues is built from the new values whether or not anything changed.
        oAuditoria.Despues = "Des: " & oCategoria.Descripcion & _
            ",Ant " & oCategoria.ControlAnticipado & _
            ",Aus: " & oCategoria.ControlAusencia & _
            ",Fer: " & oCategoria.ControlFeriado & ",Fra: " & oCategoria.ControlFranco & _
            ",P: " & oCategoria.ControlPausa & ",PH: " & oCategoria.ControlPausaHorario & ",PSP: " & oCategoria.ControlPSP & _
            ",Tar: " & oCategoria.ControlTarde
        ' Defaults to Alta and is replaced by Edicion in the edit branch below.
        oAuditoria.Operacion = "Alta"
        If oCategoria.Operacion = tNEW Then
            Retorno = fAltaCategoria(oCNX, oCategoria)
            If Retorno = 0 Then
                MessageBox.Show("Se realizo el alta con exito", "Alta de categoria", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf Retorno = eDES Then
                MessageBox.Show("No se puede realizar el alta por que la descripcion ingresada ya existe", "Alta de categoria", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("No se puede realizar el alta debido a un error desconocido", "Alta de categoria", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            oAuditoria.Operacion = "Edicion"
            Retorno = fEditarCategoria(oCNX, oCategoria)
            If Retorno = 0 Then
                MessageBox.Show("Se realizo la modficacion con exito", "Edicion de categoria", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ElseIf Retorno = eDES Then
                MessageBox.Show("No se puede realizar la operacion  por que la descripcion ingresada ya existe", "Edicion de categoria", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("No se puede realizar la operacion debido a un error desconocido", "Edicion de categoria", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        ' On eDES the operation is left unchanged, so the form stays in edit mode with the panel
        ' open and the user can correct the description and save again.
        If Retorno = 0 Or Retorno = eDESCONOCIDO Then
            oCategoria.Operacion = tVIEW ' por default en modo consulta
        End If

        ' After a successful save the list is reloaded and pSeleccionarCategoria(False) reselects
        ' the row whose ID matches oCategoria.IDCategoria; if no row matches, the first row is
        ' loaded. The audit is written last, only on success.
        If Retorno = 0 Then
            pCargarCategorias("select * from categorias order by cat_descripcion", lvCategorias)
            pInhabilitarControles()
            pHabilitarControles()
            lvCategorias.Select()

            pSeleccionarCategoria(False)
            pMostrarCategoria()
            Call fGrabarAuditoria(oAuditoria, oCNX, "pGrabarCategoria")
        End If


    End Sub

    Private Sub cmGrabar_Click(sender As Object, e As EventArgs) Handles cmGrabar.Click
        pGrabarCategoria()
    End Sub

    Private Sub cmCancelar_Click(sender As Object, e As EventArgs) Handles cmCancelar.Click
        pCancelarCategoria()
    End Sub

    Private Sub tsmGrabar_Click(sender As Object, e As EventArgs) Handles tsmGrabar.Click
        pGrabarCategoria()
    End Sub

    Private Sub tsmCancelar_Click(sender As Object, e As EventArgs) Handles tsmCancelar.Click
        pCancelarCategoria()
    End Sub
    Private Sub btnNueva_Click(sender As Object, e As EventArgs) Handles btnNueva.Click
        pNuevaCategoria()
    End Sub

    Private Sub btnGrabar_Click_1(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarCategoria()
    End Sub

    Private Sub btnCancelar_Click_1(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarCategoria()
    End Sub

    Private Sub btnBorrar_Click_1(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarCategoria()
    End Sub

    Private Sub btnSalir_Click_1(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks every row, so with two or more rows pBorrarCategoria takes its multi-row path.
    ''' </summary>
    Private Sub lblTodos_Click(sender As Object, e As EventArgs) Handles lblTodos.Click
        For I As Integer = 0 To lvCategorias.Items.Count - 1
            lvCategorias.Items(I).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every row, sending pBorrarCategoria back to deleting the selected category.
    ''' </summary>
    Private Sub lblNinguno_Click(sender As Object, e As EventArgs) Handles lblNinguno.Click
        For I As Integer = 0 To lvCategorias.Items.Count - 1
            lvCategorias.Items(I).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Context-menu equivalent of lblTodos: checks every row.
    ''' </summary>
    Private Sub cmTodas_Click(sender As Object, e As EventArgs) Handles cmTodas.Click
        For I As Integer = 0 To lvCategorias.Items.Count - 1
            lvCategorias.Items(I).Checked = True
        Next
    End Sub
    ''' <summary>
    ''' Context-menu equivalent of lblNinguno: unchecks every row.
    ''' </summary>
    Private Sub cmNinguna_Click(sender As Object, e As EventArgs) Handles cmNinguna.Click
        For I As Integer = 0 To lvCategorias.Items.Count - 1
            lvCategorias.Items(I).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Turns all eight control flags on; each box that actually changes fires its CheckedChanged
    ''' handler and sets Cambio.
    ''' </summary>
    Private Sub LabelX11_Click(sender As Object, e As EventArgs) Handles LabelX11.Click
        chkAusencia.Checked = True
        chkTarde.Checked = True
        chkAnticipado.Checked = True
        chkPSP.Checked = True
        chkPausa.Checked = True
        chkPausaHorario.Checked = True
        chkFeriado.Checked = True
        chkFranco.Checked = True
    End Sub
    ''' <summary>
    ''' Turns all eight control flags off, with the same effect on Cambio.
    ''' </summary>
    Private Sub LabelX12_Click(sender As Object, e As EventArgs) Handles LabelX12.Click
        chkAusencia.Checked = False
        chkTarde.Checked = False
        chkAnticipado.Checked = False
        chkPSP.Checked = False
        chkPausa.Checked = False
        chkPausaHorario.Checked = False
        chkFeriado.Checked = False
        chkFranco.Checked = False
    End Sub

    ''' <summary>
    ''' Any text change, including one made by pMostrarCategoria, sets Cambio; pGrabarCategoria
    ''' reads it to decide whether to record the before image.
    ''' </summary>
    Private Sub txtDescripcion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        oCategoria.Cambio = True

    End Sub

    ''' <summary>
    ''' Each flag box sets Cambio the same way as the description box, so toggling any one of the
    ''' eight marks the category as changed.
    ''' </summary>
    Private Sub chkAusencia_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAusencia.CheckedChanged
        oCategoria.Cambio = True

    End Sub

    Private Sub chkTarde_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTarde.CheckedChanged
        oCategoria.Cambio = True

    End Sub

    Private Sub chkAnticipado_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAnticipado.CheckedChanged
        oCategoria.Cambio = True

    End Sub

    Private Sub chkPSP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPSP.CheckedChanged
        oCategoria.Cambio = True

    End Sub

    Private Sub chkPausa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPausa.CheckedChanged
        oCategoria.Cambio = True

    End Sub

    Private Sub chkPausaHorario_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPausaHorario.CheckedChanged
        oCategoria.Cambio = True

    End Sub

    Private Sub chkFeriado_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFeriado.CheckedChanged
        oCategoria.Cambio = True

    End Sub

    Private Sub chkFranco_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFranco.CheckedChanged
        oCategoria.Cambio = True

    End Sub


End Class
