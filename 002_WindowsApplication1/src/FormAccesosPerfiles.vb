' Windows Forms screen for maintaining access profiles. Each profile has a description and a
' detail grid (lvPerfil) with one row per registrador, holding up to two schedules taken from
' lvHorarios. All methods share the module-level oPerfilAcceso: selecting a row in lvPerfiles
' copies its id into it, pMostrarPerfil reloads it from the database, and pGrabarPerfil writes it
' back. Its Operacion field (tVIEW, tNEW, tEDIT) decides whether saving inserts or updates. Its
' Cambio flag decides whether an audit record is written. Database work goes through the shared
' oCNX connection, which is opened on demand and left open.
Imports System.Data.OleDb
Public Class FormAccesosPerfiles
    ''' <summary>
    ''' Id of the schedule last selected or dragged in lvHorarios, resolved from its description.
    ''' The drag handlers only display it.
    ''' </summary>
    Public auxID As Long

    ''' <summary>
    ''' The order matters: controls are first all disabled and then re-enabled by permission, and
    ''' the lists are filled before a profile is picked. pSeleccionarPerfil must put an id into
    ''' oPerfilAcceso before pMostrarPerfil reads it.
    ''' </summary>
    Private Sub FormAccesosPerfiles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)
        pInhabilitarControles()
        pHabilitarControles()
        cbBuscarPor.Items.Clear()
        cbBuscarPor.Items.Add("Descripcion")

        cbBuscarPor.Text = "Descripcion"
        ' Fills the combo of access descriptions that pAplicarAcceso uses to load registradores
        ' into the detail grid.
        General.pCargarCombo("select acc_descripcion as descripcion  from accesosaccesos order by acc_descripcion", cbAccesos, oCNX)
        General.pCargarListaPerfilesAccesos("select * from Accesosperfiles order by per_descripcion", lvPerfiles)
        pCargarListaHorarios("select * from accesoshorarios order by horacc_descripcion", lvHorarios)
        lvPerfiles.Select()
        pSeleccionarPerfil(True)
        ' With no profiles, pSeleccionarPerfil leaves oPerfilAcceso untouched, so nothing is
        ' loaded or shown.
        If lvPerfiles.Items.Count > 0 Then
            pMostrarPerfil()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the shared oPerfilAcceso with a fresh copy from the database for the current
    ''' idPerfil, which callers must set first. Unsaved edits are therefore discarded. The text box
    ''' and detail grid are then refilled from that copy.
    ''' </summary>
    Private Sub pMostrarPerfil()
        General.oPerfilAcceso = General.fBuscarDatosPerfilAcceso(oPerfilAcceso.idPerfil, oCNX)
        txtID.Text = oPerfilAcceso.idPerfil
        txtDescripcion.Text = oPerfilAcceso.Descripcion
        pCargarListaPerfil(oPerfilAcceso, lvPerfil)
    End Sub

    ''' <summary>
    ''' Cancels a new or edit operation by going back to view mode and reloading the focused profile
    ''' from the database.
    ''' </summary>
    Public Sub pCancelarPerfil()
        oPerfilAcceso.Operacion = tVIEW

        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarPerfil(True)
        pMostrarPerfil()

        ' Reset last because refilling txtDescripcion in pMostrarPerfil can fire TextChanged,
        ' which sets Cambio back to True.
        oPerfilAcceso.Cambio = False
    End Sub

    ''' <summary>
    ''' Copies the id and description of one lvPerfiles row into oPerfilAcceso. With bItmFocused the
    ''' focused row is used, or row 0 when no row has focus. Otherwise the row whose first column
    ''' equals the current idPerfil is found and selected, so a profile just saved with id 17 stays
    ''' selected after the list reloads. If no row matches, iIndice stays 0 and the first row is
    ''' used.
    ''' </summary>
    Private Sub pSeleccionarPerfil(bItmFocused As Boolean)
        Dim iIndice As Integer
        Dim iItem As Integer

        If lvPerfiles.Items.Count > 0 Then
            If bItmFocused Then
                Try
                    iIndice = lvPerfiles.FocusedItem.Index
                Catch ex As NullReferenceException
                    iIndice = 0
                End Try
            Else
                For iItem = 0 To lvPerfiles.Items.Count - 1
                    ' The first column holds the numeric id as text, so it is converted before
                    ' comparing.
                    If oPerfilAcceso.idPerfil = CDbl(lvPerfiles.Items(iItem).Text) Then
                        iIndice = lvPerfiles.Items(iItem).Index
                        lvPerfiles.Items(iItem).Selected = True
                    End If
                Next
            End If
            oPerfilAcceso.idPerfil = lvPerfiles.Items(iIndice).Text
            oPerfilAcceso.Descripcion = lvPerfiles.Items(iIndice).SubItems(1).Text
        End If

    End Sub

    ''' <summary>
    ''' Only enables the browsing actions (new, edit, delete) when the user has pABM permission. It
    ''' expects pInhabilitarControles to have run first, since it never disables anything. It also
    ''' returns focus to the profile list.
    ''' </summary>
    Private Sub pHabilitarControles()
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

        lvPerfiles.Select()
    End Sub

    Private Sub pHabilitarControlesEdicion()
        ' Editing requires the same permission as pHabilitarControles. Otherwise the edit panel
        ' and the save and cancel actions stay disabled.
        If oUsuarioLogueado.PermisoAccesosAccesos = pABM Then
            panelEdicion.Enabled = True
            btnGrabar.Enabled = True
            btnCancelar.Enabled = True

            tsmCancelar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Baseline state with every action disabled. Callers then re-enable the browsing or editing
    ''' set.
    ''' </summary>
    Private Sub pInhabilitarControles()
        panelEdicion.Enabled = False
        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        'menu
        tsmNuevo.Enabled = False
        tsmBorrar.Enabled = False
        tsmEditar.Enabled = False
        tsmCancelar.Enabled = False
        'toolstripmenu 
        cmNuevo.Enabled = False
        cmEditar.Enabled = False
        cmBorrar.Enabled = False
        cmNuevo.Enabled = False
    End Sub

    ''' <summary>
    ''' idPerfil -1 marks a profile not yet in the database. pGrabarPerfil replaces it with the id
    ''' read back after the insert.
    ''' </summary>
    Private Sub pNuevoPerfil()
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        btnNuevo.Enabled = False
        oPerfilAcceso.Operacion = tNEW
        oPerfilAcceso.idPerfil = -1
        pLimpiarControles()

        txtDescripcion.Select()
    End Sub
    ''' <summary>
    ''' Clearing a non-empty description fires TextChanged, so Cambio becomes True.
    ''' </summary>
    Public Sub pLimpiarControles()
        txtDescripcion.Text = ""
        lvPerfil.Items.Clear()
    End Sub

    ''' <summary>
    ''' Builds one grid row per detail entry, with the registrador description and the two schedule
    ''' descriptions. Each is looked up with its own query, so a row costs three queries.
    ''' pGrabarPerfil maps these descriptions back to ids, so a profile only keeps its ids across a
    ''' save if the descriptions are unique. Rows for which Funciones.fEsImpar is true on the index
    ''' are shaded light gray.
    ''' </summary>
    Public Sub pCargarListaPerfil(pPerfilAcceso As cPerfilAcceso, oLista As ListView)
        Dim oItem As ListViewItem
        Dim iIndice As Integer
        Dim sSQL As String

        oLista.Items.Clear()

        For iIndice = 0 To pPerfilAcceso.ListaDetalle.Count - 1
            oItem = New ListViewItem

            sSQL = "select rel_descripcion as descripcion from registradores where idreloj = " & pPerfilAcceso.ListaDetalle.Item(iIndice).IdReloj
            oItem.Text = General.fBuscarDescripcion(sSQL, oCNX)

            sSQL = "select horacc_descripcion as descripcion from accesoshorarios where idhorario = " & pPerfilAcceso.ListaDetalle.Item(iIndice).IdHorario1
            oItem.SubItems.Add(General.fBuscarDescripcion(sSQL, oCNX))

            sSQL = "select horacc_descripcion as descripcion from accesoshorarios where idhorario = " & pPerfilAcceso.ListaDetalle.Item(iIndice).Idhorario2
            oItem.SubItems.Add(General.fBuscarDescripcion(sSQL, oCNX))

            If Funciones.fEsImpar(iIndice) Then
                oItem.BackColor = Color.LightGray
                oItem.SubItems(1).BackColor = Color.LightGray
                oItem.SubItems(2).BackColor = Color.LightGray
            End If

            oLista.Items.Add(oItem)

        Next iIndice
    End Sub
    ''' <summary>
    ''' Rebuilds the columns and loads every schedule from the given query. The query must return
    ''' idHorario and horacc_descripcion. A null description is shown as an empty string.
    ''' pAsignarHorario reads the description from the second column.
    ''' </summary>
    Public Sub pCargarListaHorarios(sSeleccion As String, oLista As ListView)
        Dim oComando As New OleDbCommand
        Dim oLector As OleDbDataReader
        Dim oItem As ListViewItem
        Dim iIndice As Integer

        oLista.Columns.Clear()
        oLista.Columns.Add("ID", 60, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 127, HorizontalAlignment.Left)
        oLista.View = View.Details

        oComando.CommandText = sSeleccion
        oComando.Connection = oCNX
        If oCNX.State = ConnectionState.Closed Then oCNX.Open()

        oLista.Items.Clear()
        ' The connection opened above is not closed here. Only the reader is closed, after the
        ' loop.
        oLector = oComando.ExecuteReader
        iIndice = 0

        While oLector.Read = True
            oItem = New ListViewItem

            oItem.Text = oLector.Item("idHorario")
            If Not IsDBNull(oLector.Item("horacc_descripcion")) Then
                oItem.SubItems.Add(oLector.Item("horacc_descripcion"))
            Else
                oItem.SubItems.Add("")
            End If
            If Funciones.fEsImpar(iIndice) Then
                oItem.BackColor = Color.LightGray
                oItem.SubItems(1).BackColor = Color.LightGray
            End If
            oLista.Items.Add(oItem)
            iIndice = iIndice + 1
        End While

        oLector.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking a profile enters edit mode for the focused row.
    ''' </summary>
    Private Sub lvPerfiles_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvPerfiles.MouseDoubleClick
        pEditarPerfil()
    End Sub
    ''' <summary>
    ''' Any selection change drops unsaved edits: the form returns to view mode and reloads the
    ''' focused profile from the database.
    ''' </summary>
    Private Sub lvPerfiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvPerfiles.SelectedIndexChanged
        oPerfilAcceso.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarPerfil(True)
        pMostrarPerfil()
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        pNuevoPerfil()
    End Sub

    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarPerfil(True)
    End Sub

    ''' <summary>
    ''' Saves the profile in this order: validate, capture the audit "before" state, rebuild the
    ''' detail list from the grid, insert or update the header, then replace all detail rows, audit
    ''' and reload. bMostrarResultado only suppresses the success messages; errors are always shown.
    ''' </summary>
    Private Sub pGrabarPerfil(bMostrarResultado As Boolean)
        Dim oCMD As New OleDbCommand
        Dim oLector As OleDbDataReader
        Dim auditoria As New cAuditoria
        Dim bResult As Boolean = False
        Dim iIndice As Integer
        Dim oD As cPerfilAccesoDetalle


        ' tVIEW means neither New nor Edit was started, so there is nothing to save.
        If oPerfilAcceso.Operacion = tVIEW Then
            MessageBox.Show("No ha editado ningun Perfil de Acceso", "Inoformacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        auditoria.Usuario = oUsuarioLogueado.id
        auditoria.Fecha = Now
        auditoria.Funcion = "Perfiles Acceso"

        ' Taken before ListaDetalle is rebuilt from the grid, so it records the profile as last
        ' loaded from the database, not the edited grid.
        auditoria.Antes = "Id: " & oPerfilAcceso.idPerfil & "Des: " & oPerfilAcceso.Descripcion & "esVis: " & " Det: "
        If oPerfilAcceso.ListaDetalle.Count > 0 Then
            For iIndice = 0 To oPerfilAcceso.ListaDetalle.Count - 1
                auditoria.Antes &= " IdR: " & oPerfilAcceso.ListaDetalle.Item(iIndice).IdReloj
                auditoria.Antes &= ", IdH1: " & oPerfilAcceso.ListaDetalle.Item(iIndice).IdHorario1
                auditoria.Antes &= ", IdH2: " & oPerfilAcceso.ListaDetalle.Item(iIndice).Idhorario2
            Next
        End If

        ' An empty description stops the save before oPerfilAcceso is touched. The form stays in
        ' its current operation, so the user can correct it and save again.
        If txtDescripcion.Text.Length = 0 Then
            MessageBox.Show("No completo el campo descripcion")
            txtDescripcion.Select()
            txtDescripcion.SelectAll()
            Exit Sub
        End If
        oPerfilAcceso.Descripcion = txtDescripcion.Text

        ' The detail list is rebuilt from the grid. Each description is turned back into an id
        ' with fBuscarID, and single quotes are doubled so they stay inside the SQL literal. Item
        ' i of ListaDetalle corresponds to grid row i, and the insert loop below relies on that.
        oPerfilAcceso.ListaDetalle.Clear()
        If lvPerfil.Items.Count > 0 Then
            For iIndice = 0 To lvPerfil.Items.Count - 1
                oD = New cPerfilAccesoDetalle
                oD.Inicializar()
                oD.IdReloj = General.fBuscarID("select idreloj as id from registradores where rel_descripcion = '" & Replace(lvPerfil.Items(iIndice).Text, "'", "''") & "'", oCNX)
                oD.IdHorario1 = General.fBuscarID("select idhorario as id from accesoshorarios where horacc_descripcion = '" & Replace(lvPerfil.Items(iIndice).SubItems(1).Text, "'", "''") & "'", oCNX)
                oD.Idhorario2 = General.fBuscarID("select idhorario as id from accesoshorarios where horacc_descripcion = '" & Replace(lvPerfil.Items(iIndice).SubItems(2).Text, "'", "''") & "'", oCNX)
                oPerfilAcceso.ListaDetalle.Add(oD)
            Next
        End If

        auditoria.Despues = "Id: " & oPerfilAcceso.idPerfil & "Des: " & oPerfilAcceso.Descripcion & " Det: "
        If oPerfilAcceso.ListaDetalle.Count > 0 Then
            For iIndice = 0 To oPerfilAcceso.ListaDetalle.Count - 1
                auditoria.Despues &= " IdR: " & oPerfilAcceso.ListaDetalle.Item(iIndice).IdReloj
                auditoria.Despues &= ", IdH1: " & oPerfilAcceso.ListaDetalle.Item(iIndice).IdHorario1
                auditoria.Despues &= ", IdH2: " & oPerfilAcceso.ListaDetalle.Item(iIndice).Idhorario2
            Next
        End If


        ' Only tEDIT updates an existing row; any other operation, in practice tNEW, inserts.
        If (oPerfilAcceso.Operacion = tEDIT) Then ' EDITANDO
            auditoria.Operacion = "Edicion"
            oCMD.CommandText = "update accesosperfiles set per_descripcion = '" & Replace(oPerfilAcceso.Descripcion, "'", "''") & "' where idperfil = " & CStr(oPerfilAcceso.idPerfil)
            Try
                oCMD.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                oCMD.ExecuteNonQuery()
                If bMostrarResultado Then
                    MessageBox.Show("Se han actualizado con exito los datos del Perfiles de Accesos.", "Edicion de Perfil de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                bResult = True
            Catch ex As Exception
                MessageBox.Show("Error en rutina pGrabarPerfil (edicion). error: " & ex.Message & ". Ultimo comando: " & oCMD.CommandText)
            End Try
        Else
            auditoria.Operacion = "Alta"
            ' An insert has no previous state, so the "before" snapshot built above is discarded.
            auditoria.Antes = ""
            oCMD.CommandText = "insert into accesosperfiles (per_descripcion) values ('" & Replace(oPerfilAcceso.Descripcion, "'", "''") & "')"
            Try
                oCMD.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                oCMD.ExecuteNonQuery()
                bResult = True
                If bMostrarResultado Then
                    MessageBox.Show("Se ha realizado con exito el alta del Perfil de Acceso.", "Alta de Perfil Acceso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' The new profile's id is read back by its description. Rows are read in id order,
                ' so if several profiles share that description the loop keeps the highest id.
                oCMD.CommandText = "select idperfil from accesosperfiles where per_descripcion = '" & Replace(oPerfilAcceso.Descripcion, "'", "''") & "' order by idperfil"
                oLector = oCMD.ExecuteReader

                While oLector.Read
                    oPerfilAcceso.idPerfil = oLector.Item("idperfil")
                End While

                oLector.Close()
            Catch ex2 As Exception
                MessageBox.Show("Error en rutina pGrabarPerfil (ALTA). Error:  " & ex2.Message & ". Ultimo comando: " & oCMD.CommandText)
            End Try
        End If
        ' Detail rows are replaced wholesale: every row for this idPerfil is deleted, then one row
        ' is inserted per grid row. This block runs whatever the value of bResult, using the
        ' idPerfil held at this point.
        Try
            oCMD.CommandText = "DELETE FROM accesosRelPerfilRegistradoresHorarios WHERE idPerfil = " & oPerfilAcceso.idPerfil
            oCMD.ExecuteNonQuery()

            If lvPerfil.Items.Count > 0 Then
                For iIndice = 0 To lvPerfil.Items.Count - 1
                    oCMD.CommandText = "INSERT INTO accesosRelPerfilRegistradoresHorarios (idperfil, idreloj, idHorario1, idHorario2) VALUES (" & oPerfilAcceso.idPerfil & ", " & oPerfilAcceso.ListaDetalle.Item(iIndice).IdReloj & ", " & oPerfilAcceso.ListaDetalle.Item(iIndice).IdHorario1 & ", " & oPerfilAcceso.ListaDetalle.Item(iIndice).Idhorario2 & ")"
                    oCMD.ExecuteNonQuery()

                Next
            End If

        Catch ex As Exception
            MessageBox.Show("Error en rutina pGrabarPerfil (detalle). Error: " & ex.Message & ". Ultimo comando: " & oCMD.CommandText)
        End Try

        ' An audit record is written only if the header was saved and something set Cambio.
        ' Examples are typing in the description or assigning or removing a schedule, so a
        ' schedule-only edit is still audited.
        If bResult And oPerfilAcceso.Cambio Then
            fGrabarAuditoria(auditoria, oCNX, "pGrabarPerfil")
            oPerfilAcceso.Cambio = False
        End If

        ' Reloads the list, then reselects by idPerfil rather than by focus, so the saved profile,
        ' including a new one, is the one shown.
        pCargarListaPerfilesAccesos("select * from accesosperfiles order by per_descripcion", lvPerfiles)
        pSeleccionarPerfil(False)
        If lvPerfiles.Items.Count > 0 Then
            pMostrarPerfil()

        End If

        pInhabilitarControles()
        pHabilitarControles()
        oPerfilAcceso.Operacion = tVIEW

    End Sub

    ''' <summary>
    ''' This also fires when pMostrarPerfil or pLimpiarControles set the text, which is why those
    ''' callers reset or rely on Cambio.
    ''' </summary>
    Private Sub txtDescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcion.TextChanged
        oPerfilAcceso.Cambio = True
    End Sub

    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        oPerfilAcceso.Cambio = True
        pEliminarHorario()
    End Sub

    ''' <summary>
    ''' Removes the last filled schedule from the selected detail row: the second column if it has
    ''' text, otherwise the first. A row holding A and B becomes A and empty after one call, then
    ''' empty after a second. With no selected row the exception is swallowed and nothing changes.
    ''' </summary>
    Sub pEliminarHorario()
        oPerfilAcceso.Cambio = True
        Try
            If lvPerfil.SelectedItems.Item(0).SubItems(2).Text.Length > 0 Then
                lvPerfil.SelectedItems.Item(0).SubItems(2).Text = ""
            Else
                If lvPerfil.SelectedItems.Item(0).SubItems(1).Text.Length > 0 Then lvPerfil.SelectedItems.Item(0).SubItems(1).Text = ""
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarPerfil()
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub


    Private Sub ButtonX3_Click(sender As Object, e As EventArgs) Handles ButtonX3.Click
        pAplicarAcceso()

    End Sub
    ''' <summary>
    ''' Replaces the whole detail grid with the registradores of the access chosen in cbAccesos,
    ''' with both schedule columns left empty. Any schedules already assigned in the grid are lost.
    ''' The access id is found by description, as elsewhere on this form.
    ''' </summary>
    Sub pAplicarAcceso()
        Dim iIndice As Integer
        oAcceso = fBuscarDatosAcceso(fBuscarID("select idacceso as id from accesosaccesos where acc_descripcion = '" & Replace(cbAccesos.Text, "'", "''") & "'", oCNX), oCNX)
        Dim oItem As ListViewItem

        lvPerfil.Items.Clear()
        If oAcceso.ListaRegistradores.Count > 0 Then

            For iIndice = 0 To oAcceso.ListaRegistradores.Count - 1
                oItem = New ListViewItem
                oItem.Text = oAcceso.ListaRegistradores.Item(iIndice).Descripcion
                oItem.SubItems.Add("")
                oItem.SubItems.Add("")
                lvPerfil.Items.Add(oItem)

            Next
        End If

    End Sub

    ''' <summary>
    ''' Deletes profiles in one of two modes. If more than one row is checked, every checked row is
    ''' deleted after a single confirmation. Otherwise only the current oPerfilAcceso is deleted,
    ''' even when one other row is checked. A profile's detail rows are deleted only after its
    ''' header delete affected a row, and an audit record is written for each deleted profile.
    ''' </summary>
    Private Sub pBorrarPerfil()
        Dim oAcc As New OleDbCommand
        Dim iIndice As Integer
        Dim nBorrados As Integer
        Dim bBorrar As Boolean

        Dim auditoria As New cAuditoria
        auditoria.Usuario = oUsuarioLogueado.id
        auditoria.Fecha = Now
        auditoria.Funcion = "Perfil-A"
        auditoria.Operacion = "Baja"
        auditoria.Despues = ""

        If lvPerfiles.CheckedIndices.Count > 1 Then
            If MessageBox.Show("Hay mas de un  Perfil seleccionado. Realmente desea eliminarlos a todos?", "Baja de Perfiles de Accesos ", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' The index advances only when the current row is not removed, because Remove shifts
            ' the next row into the same index. For example, with rows 0 to 3 and rows 1 and 2
            ' checked, row 1 is deleted, the old row 2 moves to index 1 and is deleted on the next
            ' pass, then the index moves on.
            iIndice = 0
            nBorrados = 0
            bBorrar = False

            'recorro la lista de los items chequeados
            While Not bBorrar
                If lvPerfiles.Items.Item(iIndice).Checked Then
                    oPerfilAcceso.idPerfil = lvPerfiles.Items.Item(iIndice).Text
                    oPerfilAcceso.Descripcion = lvPerfiles.Items.Item(iIndice).SubItems(1).Text
                    Try
                        auditoria.Antes = "Id: " & oPerfilAcceso.idPerfil & "Des: " & oPerfilAcceso.Descripcion
                        oAcc.CommandText = "delete from  accesosperfiles where idperfil  = " & oPerfilAcceso.idPerfil
                        oAcc.Connection = oCNX
                        If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                        ' Zero affected rows means the profile was not in the table. The row stays
                        ' in the list and the loop moves past it.
                        If oAcc.ExecuteNonQuery() > 0 Then
                            nBorrados = nBorrados + 1
                            oAcc.CommandText = "delete from AccesosRelPerfilRegistradoresHorarios where idperfil  = " & oPerfilAcceso.idPerfil
                            oAcc.ExecuteNonQuery()
                            lvPerfiles.Items.Item(iIndice).Remove()
                            fGrabarAuditoria(auditoria, oCNX, "pBorrarPerfil")
                        Else
                            iIndice = iIndice + 1
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Error al eliminar el perfil de acceso = " & ex.Message, "Rutina pBorrarPerfil al borrar varios perfiles")
                        MessageBox.Show(oAcc.CommandText)
                        iIndice = iIndice + 1
                    End Try
                Else 'si el item no esta seleccionado
                    iIndice = iIndice + 1
                End If
                ' Ends the loop once the index passes the last remaining row; this also covers a
                ' list emptied by deletions.
                If iIndice > lvPerfiles.Items.Count - 1 Then
                    bBorrar = True
                End If
            End While
            If nBorrados > 0 Then
                MessageBox.Show("Se han eliminado " & nBorrados & " perfiles de accesos de los seleccionados.", "Depuracion de Perfiles de Accesos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            If MessageBox.Show("Esta seguro que desea borrar el Acceso " & oPerfilAcceso.Descripcion & "?", "Confirmacion de borrado", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Try
                    auditoria.Antes = "Id: " & oPerfilAcceso.idPerfil & "Des: " & oPerfilAcceso.Descripcion
                    oAcc.CommandText = "delete from  accesosperfiles where idperfil = " & oPerfilAcceso.idPerfil
                    oAcc.Connection = oCNX
                    If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                    If oAcc.ExecuteNonQuery() > 0 Then
                        oAcc.CommandText = "delete from accesosRelPerfilRegistradoresHorarios where idperfil = " & oPerfilAcceso.idPerfil
                        oAcc.ExecuteNonQuery()
                        fGrabarAuditoria(auditoria, oCNX, "pBorrarPerfil")
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error al eliminar el Perfil de Acceso = " & ex.Message & " cmd: " & oAcc.CommandText, "Rutina pBorrarAcceso al borrar 1 perfil")
                End Try
            End If
        End If
        ' Reloads the list from the database and shows the focused or first profile in view mode.
        pCargarListaPerfilesAccesos("select * from accesosperfiles order by per_descripcion", lvPerfiles)
        pSeleccionarPerfil(True)
        If lvPerfiles.Items.Count > 0 Then pMostrarPerfil()
        oPerfilAcceso.Operacion = tVIEW
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarPerfil()
    End Sub

    Private Sub tsmBorrar_Click(sender As Object, e As EventArgs) Handles tsmBorrar.Click
        pBorrarPerfil()
    End Sub

    Private Sub cmBorrar_Click(sender As Object, e As EventArgs) Handles cmBorrar.Click
        pBorrarPerfil()
    End Sub

    Private Sub cmGrabar_Click(sender As Object, e As EventArgs) Handles cmGrabar.Click
        pGrabarPerfil(True)
    End Sub

    Private Sub cmCancelar_Click(sender As Object, e As EventArgs) Handles cmCancelar.Click
        pCancelarPerfil()
    End Sub

    Private Sub cmNuevo_Click(sender As Object, e As EventArgs) Handles cmNuevo.Click
        pNuevoPerfil()
    End Sub

    Private Sub cmEditar_Click(sender As Object, e As EventArgs) Handles cmEditar.Click
        pEditarPerfil()
    End Sub

    Private Sub cmSalir_Click(sender As Object, e As EventArgs) Handles cmSalir.Click
        Me.Close()
    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        pNuevoPerfil()
    End Sub

    Private Sub tsmEditar_Click(sender As Object, e As EventArgs) Handles tsmEditar.Click
        pEditarPerfil()
    End Sub

    Private Sub tsmGrabar_Click(sender As Object, e As EventArgs) Handles tsmGrabar.Click
        pGrabarPerfil(True)
    End Sub

    Private Sub tsmCancelar_Click(sender As Object, e As EventArgs) Handles tsmCancelar.Click
        pCancelarPerfil()
    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fixes the profile to edit from the focused row and enables the edit panel. It does not
    ''' reload the profile from the database. Cambio is cleared so that only changes made from here
    ''' on trigger an audit record on save.
    ''' </summary>
    Private Sub pEditarPerfil()
        pSeleccionarPerfil(True)

        pInhabilitarControles()
        pHabilitarControlesEdicion()

        oPerfilAcceso.Operacion = tEDIT
        oPerfilAcceso.Cambio = False
    End Sub

    Private Sub lvHorarios_DragDrop(sender As Object, e As DragEventArgs) Handles lvHorarios.DragDrop
        MessageBox.Show(" dragdrop")
    End Sub

    ''' <summary>
    ''' Resolves auxID from the schedule selected in lvHorarios and allows a copy drop. With no
    ''' selection the exception is swallowed and no effect is set.
    ''' </summary>
    Private Sub lvHorarios_DragEnter(sender As Object, e As DragEventArgs) Handles lvHorarios.DragEnter
        Try
            auxID = General.fBuscarID("select idhorario as id from accesoshorarios where horacc_descripcion = '" & Replace(lvHorarios.SelectedItems.Item(0).SubItems(1).Text, "'", "''") & "'", General.oCNX)
            e.Effect = DragDropEffects.Copy
            MessageBox.Show("   enter")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps auxID in step with the selected schedule. When the selection is cleared the lookup
    ''' throws, and auxID keeps its previous value.
    ''' </summary>
    Private Sub lvHorarios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvHorarios.SelectedIndexChanged
        Try
            auxID = General.fBuscarID("select idhorario as id from accesoshorarios where horacc_descripcion = '" & Replace(lvHorarios.SelectedItems.Item(0).SubItems(1).Text, "'", "''") & "'", General.oCNX)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub lvPerfil_DragDrop(sender As Object, e As DragEventArgs) Handles lvPerfil.DragDrop
        MessageBox.Show(auxID & "   drop")
    End Sub
    Private Sub lvPerfil_DragOver(sender As Object, e As DragEventArgs) Handles lvPerfil.DragOver
        MessageBox.Show(auxID & "   over")
    End Sub

    Private Sub lvPerfil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvPerfil.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Cambio is set before pAsignarHorario checks its selections, so it stays True even when the
    ''' assignment is refused.
    ''' </summary>
    Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles ButtonX2.Click
        oPerfilAcceso.Cambio = True
        pAsignarHorario()
    End Sub

    ''' <summary>
    ''' Puts the selected schedule's description into the selected detail row. It fills the first
    ''' column if empty, otherwise the second if empty, and otherwise overwrites the first. For
    ''' example, a row holding A and nothing gets the new schedule as its second; a row holding A
    ''' and B becomes new and B. Each missing selection is reported with its own message.
    ''' </summary>
    Sub pAsignarHorario()
        Dim sHorario As String
        sHorario = ""
        Try
            sHorario = lvHorarios.SelectedItems.Item(0).SubItems(1).Text
        Catch ex As Exception
            MessageBox.Show("No selecciono el horario que quiere asignar.", "Seleccione.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        Try
            If lvPerfil.SelectedItems.Item(0).SubItems(1).Text.Length > 0 Then
                If lvPerfil.SelectedItems.Item(0).SubItems(2).Text.Length > 0 Then
                    lvPerfil.SelectedItems.Item(0).SubItems(1).Text = sHorario
                Else
                    lvPerfil.SelectedItems.Item(0).SubItems(2).Text = sHorario
                End If
            Else
                lvPerfil.SelectedItems.Item(0).SubItems(1).Text = sHorario
            End If
        Catch ex As Exception
            MessageBox.Show("No selecciono el registrador de destino", "Seleccione.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Filters the profile list to descriptions containing the search text anywhere, for example
    ''' "ab" matches "Xabc". The text is wrapped in % wildcards and passed as the value of the ?
    ''' placeholder. The current oPerfilAcceso is not changed.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btbBuscar.Click
        General.pCargarListaPerfilesAccesos("select * from Accesosperfiles where per_descripcion like ? order by per_descripcion", lvPerfiles, "%" & txtBuscar.Text & "%")
    End Sub

    Private Sub AplicarRegistradoresDelAccesoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AplicarRegistradoresDelAccesoToolStripMenuItem.Click
        pAplicarAcceso()
    End Sub

    Private Sub AsignarHorarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsignarHorarioToolStripMenuItem.Click
        oPerfilAcceso.Cambio = True
        pAsignarHorario()
    End Sub

    Private Sub EliminarHorarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarHorarioToolStripMenuItem.Click
        pEliminarHorario()
    End Sub

    Private Sub cbAccesos_SelectedIndexChanged(sender As Object, e As EventArgs)
        oPerfilAcceso.Cambio = True
    End Sub
End Class
