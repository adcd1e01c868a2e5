' Manages the user accounts of the application in a form that lists users, shows one user's data
' and permission checkboxes, and switches between viewing, creating and editing. The list is
' filled through General.pCargarListaUsuarios with a SQL string, and the row picked in it is
' loaded into the shared oUsuario by pSeleccionarUsuario and painted by pMostrarUsuario. Every
' mode change first disables all actions with pInhabilitarControles, then turns some back on with
' pHabilitarControles or pHabilitarControlesEdicion, which depend on the logged-in user's
' PermisoUsuarios. oUsuario.Operacion records whether the current record is being viewed, created
' or edited.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class formUsuarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the search choices, loads all users sorted by surname and name, and shows the focused
    ''' user in view mode. Then it adapts the permission groups to the value of sPRODUCTO.
    ''' </summary>
    Private Sub formUsuarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)

        cbBuscarPor.Items.Clear()
        cbBuscarPor.Items.Add("Usuario")
        cbBuscarPor.Items.Add("Apellido")
        cbBuscarPor.Items.Add("Nombre")

        ' At load no item is focused yet, so pSeleccionarUsuario normally falls back to the first
        ' row here.
        General.pCargarListaUsuarios("select * from usuarios order by usuario_apellido, usuario_nombre", lvUsuarios)
        pSeleccionarUsuario(True)
        pMostrarUsuario()
        pInhabilitarControles()
        pHabilitarControles()

        ' The product blocks run in order and a later block can override an earlier one. For "Asis
        ' XXI" this block makes the access group visible, but the "Asis XXI" block below hides it
        ' again. For "Asis / Chekin XXI" only this block applies, so attendance and access groups
        ' both stay visible.
        If sPRODUCTO = "Asis XXI" Or sPRODUCTO = "Asis / Chekin XXI" Or sPRODUCTO = "F22net / Chekin XXI" Then
            ebGrupoSistema.Expanded = False
            ebGrupoComunicacion.Expanded = False
            ebGrupoPersonas.Expanded = True
            ebGrupoAsistencia.Visible = True
            ebGrupoAsistencia.Expanded = True
            ebGrupoAccesos.Visible = True
            ebGrupoAccesos.Expanded = True
        End If
        ' Besides the group layout, this product also hides the concepts, justifications,
        ' categories, news and MMD justification checkboxes.
        If sPRODUCTO = "F22 Net" Then
            chkConceptos.Visible = False
            chkJustificaciones.Visible = False
            chkCategorias.Visible = False
            chkNovedades.Visible = False
            chkMMDJustificaciones.Visible = False
            ebGrupoSistema.Expanded = False
            ebGrupoComunicacion.Expanded = False
            ebGrupoPersonas.Expanded = True
            ebGrupoAsistencia.Visible = True
            ebGrupoAsistencia.Expanded = True
            ebGrupoAccesos.Visible = False
            ebGrupoAccesos.Expanded = False
        End If
        If sPRODUCTO = "Asis XXI" Then
            ebGrupoSistema.Expanded = False
            ebGrupoComunicacion.Expanded = False
            ebGrupoPersonas.Expanded = True
            ebGrupoAsistencia.Visible = True
            ebGrupoAsistencia.Expanded = True
            ebGrupoAccesos.Visible = False
            ebGrupoAccesos.Expanded = False
        End If
        If sPRODUCTO = "Chekin XXI" Then
            ebGrupoSistema.Expanded = False
            ebGrupoComunicacion.Expanded = False
            ebGrupoPersonas.Expanded = True
            ebGrupoAsistencia.Visible = False
            ebGrupoAsistencia.Expanded = False
            ebGrupoAccesos.Visible = True
            ebGrupoAccesos.Expanded = True
        End If
        ' This product hides the communication group entirely and keeps only the access group.
        ' Inside that group it also hides the individual access checkboxes plus sync and persons.
        If sPRODUCTO = "Visitas XXI" Then
            ebGrupoSistema.Expanded = True
            ebGrupoComunicacion.Visible = False
            ebGrupoPersonas.Expanded = True
            ebGrupoAsistencia.Visible = False
            ebGrupoAccesos.Visible = True
            ebGrupoAccesos.Expanded = True

            chkSincro.Visible = False
            chkPersonas.Visible = False
            chkAccesosAccesos.Visible = False
            chkAccesosHorarios.Visible = False
            chkAccesosCFG.Visible = False
            chkAccesosNotificaciones.Visible = False
            chkAccesosPerfiles.Visible = False

        End If
        ' This product expands system, communication and persons, and hides both attendance and
        ' access groups.
        If sPRODUCTO = "Opcom XXI" Then
            ebGrupoSistema.Expanded = True
            ebGrupoComunicacion.Expanded = True
            ebGrupoPersonas.Expanded = True
            ebGrupoAsistencia.Visible = False
            ebGrupoAccesos.Visible = False
        End If

    End Sub

    Private Sub AltaDeUsuarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        pNuevoUsuario()
    End Sub

    ''' <summary>
    ''' Enters creation mode. Fields are cleared and the data and permission panels are unlocked
    ''' only when the logged-in user has pABM on users.
    ''' </summary>
    Private Sub pNuevoUsuario()

        pLimpiarControles()

        oUsuario.Operacion = tNEW 'Nuevo usuario
        ' The new user starts without the password of the user shown before it.
        oUsuario.Clave = ""

        ' Disabling first and then enabling only the editing controls leaves new, delete and edit
        ' off while the record is open.
        pInhabilitarControles()
        pHabilitarControlesEdicion()

        txtApellido.Select()

    End Sub

    ''' <summary>
    ''' Turns off every action and editing panel across the buttons, the toolstrip and the context
    ''' menu. Callers always follow it with one of the enabling methods, so the final state depends
    ''' only on which one runs next.
    ''' </summary>
    Private Sub pInhabilitarControles()

        txtId.Enabled = False
        panelDatos.Enabled = False
        panelPermisos.Enabled = False
        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False

        tsmNuevo.Enabled = False
        tsmBaja.Enabled = False
        tsmGrabar.Enabled = False
        tsmEditar.Enabled = False

        cmBaja.Enabled = False
        cmNuevo.Enabled = False
        cmEditar.Enabled = False

    End Sub

    ''' <summary>
    ''' Re-enables the browse actions (new, delete, edit) only for a logged-in user whose users
    ''' permission is pABM. Save, cancel and the data panels stay disabled, so a user without pABM
    ''' can only look.
    ''' </summary>
    Private Sub pHabilitarControles()
        If oUsuarioLogueado.PermisoUsuarios = pABM Then
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True

            tsmNuevo.Enabled = True
            tsmBaja.Enabled = True

            tsmEditar.Enabled = True

            cmBaja.Enabled = True
            cmNuevo.Enabled = True

            cmEditar.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Unlocks the data and permission panels with save and cancel, again only for pABM. A user
    ''' without it who reaches new or edit ends up with everything disabled.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        If oUsuarioLogueado.PermisoUsuarios = pABM Then
            panelDatos.Enabled = True
            panelPermisos.Enabled = True
            btnGrabar.Enabled = True
            btnCancelar.Enabled = True
            tsmGrabar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets fields and a subset of checkboxes to defaults. The schedules box (chkHorarios) starts
    ''' checked while the others start unchecked.
    ''' </summary>
    Private Sub pInicializarControles()


        txtId.Text = ""
        txtApellido.Text = ""
        txtNombre.Text = ""
        txtLogin.Text = ""
        txtClave.Text = ""

        chkRegistros.Checked = False
        chkUsuarios.Checked = False
        chkGrupos.Checked = False
        chkPersonas.Checked = False
        chkJustificaciones.Checked = False
        chkFeriados.Checked = False
        chkHorarios.Checked = True


        chkCfgAsistencia.Checked = False

    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    ''' <summary>
    ''' Throws away unsaved edits by repainting from oUsuario, which still holds the values last
    ''' loaded from the database, and returns to view mode.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pInhabilitarControles()
        pHabilitarControles()
        pMostrarUsuario()
        oUsuario.Operacion = tVIEW 'acepto la modificacion
    End Sub

    ''' <summary>
    ''' Rebuilds the current search filter and sorts by the clicked column. For example, clicking
    ''' column 1 with "Apellido" and "ro" gives a where clause with usuario_apellido like '%ro%' and
    ''' adds order by usuario_apellido. Columns beyond 3 add no ordering.
    ''' </summary>
    Private Sub lvUsuarios_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvUsuarios.ColumnClick
        Dim sSQL As String = "select * from usuarios "

        If cbBuscarPor.Text <> "" And txtDato.Text <> "" Then
            If cbBuscarPor.Text = "Apellido" Then
                ' Doubling single quotes keeps a search text such as O'Brien inside the SQL string
                ' literal, as O''Brien.
                sSQL = sSQL & " where usuario_apellido like  '%" & txtDato.Text.Replace("'", "''") & "%'"
            Else
                If cbBuscarPor.Text = "Nombre" Then
                    sSQL = sSQL & " where usuario_nombre like '%" & txtDato.Text.Replace("'", "''") & "%'"
                Else
                    If cbBuscarPor.Text = "Usuario" Then
                        sSQL = sSQL & " where usuario_login like '%" & txtDato.Text.Replace("'", "''") & "%'"
                    End If
                End If
            End If
        End If

        If e.Column = 0 Then
            sSQL = sSQL + "order by usuario_id"
        Else
            If e.Column = 1 Then
                sSQL = sSQL + "order by usuario_apellido"
            Else
                If e.Column = 2 Then
                    sSQL = sSQL + "order by usuario_nombre"
                Else
                    If e.Column = 3 Then
                        sSQL = sSQL + "order by usuario_login"
                    End If
                End If
            End If
        End If
        General.pCargarListaUsuarios(sSQL, lvUsuarios)
    End Sub


    Private Sub lvUsuarios_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvUsuarios.ItemChecked

    End Sub

    ''' <summary>
    ''' Any change of selection resets the form to view mode and reloads the focused user from the
    ''' database, so moving off a record while editing drops the unsaved changes.
    ''' </summary>
    Private Sub lvUsuarios_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvUsuarios.ItemSelectionChanged

        pInhabilitarControles()
        pHabilitarControles()

        pSeleccionarUsuario(True)
        pMostrarUsuario()

        oUsuario.Operacion = tVIEW 'acepto la modificacion

    End Sub

    Private Sub lvUsuarios_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvUsuarios.MouseClick

    End Sub

    ''' <summary>
    ''' Double-clicking repaints the current user and then opens it for editing.
    ''' </summary>
    Private Sub lvUsuarios_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvUsuarios.MouseDoubleClick
        pMostrarUsuario()
        pEditarUsuario()
    End Sub

    ''' <summary>
    ''' Loads the full record of one list row into oUsuario. When bItmFocused is True the focused
    ''' row is used, and row 0 is used if nothing has focus. When it is False, the row whose first
    ''' column equals oUsuario.id is selected; if several match, the last one wins, and if none
    ''' match, row 0 is used.
    ''' </summary>
    Private Sub pSeleccionarUsuario(ByVal bItmFocused As Boolean)

        Dim iIndice As Integer
        Dim iNumItems As Integer

        If lvUsuarios.Items.Count > 0 Then
            If bItmFocused = True Then
                Try
                    iIndice = lvUsuarios.FocusedItem.Index
                Catch ex As System.NullReferenceException
                    iIndice = 0
                End Try
            Else
                For iNumItems = 0 To lvUsuarios.Items.Count - 1
                    ' The first column of every row must hold a numeric user id, or CDbl and the
                    ' CInt below will throw.
                    If CDbl(lvUsuarios.Items(iNumItems).Text) = oUsuario.id Then
                        iIndice = lvUsuarios.Items(iNumItems).Index
                        lvUsuarios.Items(iNumItems).Selected = True
                    End If

                Next iNumItems
            End If

            ' oUsuario is replaced by a freshly read object, so any unsaved values in the previous
            ' one are lost.
            oUsuario = General.fBuscarDatosUsuario(oCNX, CInt(lvUsuarios.Items(iIndice).Text), "")

            Exit Sub
        End If
        ' An empty list sets the id to -1. pMostrarUsuario and pEditarUsuario treat this as "no
        ' user selected".
        oUsuario.id = -1
        pLimpiarControles()

    End Sub

    ''' <summary>
    ''' Copies oUsuario into the fields and checkboxes and does nothing when the id is -1. Each
    ''' checkbox is checked for any permission value other than pVIEW, so pABM, or any other
    ''' non-pVIEW value, shows as checked.
    ''' </summary>
    Private Sub pMostrarUsuario()
        If oUsuario.id <> -1 Then
            txtId.Text = CStr(oUsuario.id)
            txtApellido.Text = oUsuario.Apellido
            txtNombre.Text = oUsuario.Nombre
            txtLogin.Text = oUsuario.Login
            ' The password box is always blank. The stored password is never shown.
            txtClave.Text = ""

            If oUsuario.PermisoAsistenciaCfg = pVIEW Then
                chkCfgAsistencia.Checked = False
            Else
                chkCfgAsistencia.Checked = True
            End If

            If oUsuario.PermisoRegistros = pVIEW Then
                chkRegistros.Checked = False
            Else
                chkRegistros.Checked = True
            End If
            If oUsuario.PermisoComunicacionCfg = pVIEW Then
                chkCfgComunicacion.Checked = False
            Else
                chkCfgComunicacion.Checked = True
            End If
            If oUsuario.PermisoFeriados = pVIEW Then
                chkFeriados.Checked = False
            Else
                chkFeriados.Checked = True
            End If

            If oUsuario.PermisoGrupos = pVIEW Then
                chkGrupos.Checked = False
            Else
                chkGrupos.Checked = True
            End If
            If oUsuario.PermisoHorarios = pVIEW Then
                chkHorarios.Checked = False
            Else
                chkHorarios.Checked = True
            End If
            If oUsuario.PermisoJustificaciones = pVIEW Then
                chkJustificaciones.Checked = False
            Else
                chkJustificaciones.Checked = True
            End If
            If oUsuario.PermisoPersonas = pVIEW Then
                chkPersonas.Checked = False
            Else
                chkPersonas.Checked = True
            End If

            If oUsuario.PermisoSincro = pVIEW Then
                chkSincro.Checked = False
            Else
                chkSincro.Checked = True
            End If

            If oUsuario.PermisoRegistradores = pVIEW Then
                chkRegistradores.Checked = False
            Else
                chkRegistradores.Checked = True
            End If

            If oUsuario.PermisoUsuarios = pVIEW Then
                chkUsuarios.Checked = False
            Else
                chkUsuarios.Checked = True
            End If

            If oUsuario.PermisoCategorias = pVIEW Then
                chkCategorias.Checked = False
            Else
                chkCategorias.Checked = True
            End If


            If oUsuario.PermisoNovedades = pVIEW Then
                chkNovedades.Checked = False
            Else
                chkNovedades.Checked = True
            End If
            If oUsuario.PermisoMMDFichadas = pVIEW Then
                chkMMDFichadas.Checked = False
            Else
                chkMMDFichadas.Checked = True
            End If
            If oUsuario.PermisoMMDHorario = pVIEW Then
                chkMMDHorario.Checked = False
            Else
                chkMMDHorario.Checked = True
            End If
            If oUsuario.PermisoMMDJustificaciones = pVIEW Then
                chkMMDJustificaciones.Checked = False
            Else
                chkMMDJustificaciones.Checked = True
            End If
            If oUsuario.PermisoMMDotros = pVIEW Then
                chkMMDOtros.Checked = False
            Else
                chkMMDOtros.Checked = True
            End If


            If oUsuario.PermisoProcesos = pVIEW Then
                chkProcesos.Checked = False
            Else
                chkProcesos.Checked = True
            End If
            If oUsuario.PermisoMantenimiento = pVIEW Then
                chkMantenimiento.Checked = False
            Else
                chkMantenimiento.Checked = True
            End If
            If oUsuario.PermisoEstaciones = pVIEW Then
                chkEstaciones.Checked = False
            Else
                chkEstaciones.Checked = True
            End If
            If oUsuario.PermisoDownload = pVIEW Then
                chkDownload.Checked = False
            Else
                chkDownload.Checked = True
            End If
            If oUsuario.PermisoUpload = pVIEW Then
                chkUpload.Checked = False
            Else
                chkUpload.Checked = True
            End If


            If oUsuario.PermisoConceptos = pVIEW Then
                chkConceptos.Checked = False
            Else
                chkConceptos.Checked = True
            End If

            If oUsuario.PermisoAccesosCFG = pVIEW Then
                chkAccesosCFG.Checked = False
            Else
                chkAccesosCFG.Checked = True
            End If
            If oUsuario.PermisoAccesosHorarios = pVIEW Then
                chkAccesosHorarios.Checked = False
            Else
                chkAccesosHorarios.Checked = True
            End If
            If oUsuario.PermisoAccesosAccesos = pVIEW Then
                chkAccesosAccesos.Checked = False
            Else
                chkAccesosAccesos.Checked = True
            End If
            If oUsuario.PermisoAccesosPerfiles = pVIEW Then
                chkAccesosPerfiles.Checked = False
            Else
                chkAccesosPerfiles.Checked = True
            End If
            If oUsuario.PermisoAccesosNotificaciones = pVIEW Then
                chkAccesosNotificaciones.Checked = False
            Else
                chkAccesosNotificaciones.Checked = True
            End If
            ' The visitor permission is shown in chkVisitas, and the manual-visits permission
            ' further down in chkVisitasManual.
            If oUsuario.PermisoAccesosVisitas = pVIEW Then
                chkVisitas.Checked = False
            Else
                chkVisitas.Checked = True
            End If

            If oUsuario.PermisoSistemaCfg = pVIEW Then
                chkSistemasCfg.Checked = False
            Else
                chkSistemasCfg.Checked = True
            End If
            If oUsuario.PermisoAccesosOperaciones = pVIEW Then
                chkAccesosOperaciones.Checked = False
            Else
                chkAccesosOperaciones.Checked = True
            End If
            If oUsuario.PermisoAuditoria = pVIEW Then
                chkAuditoria.Checked = False
            Else
                chkAuditoria.Checked = True
            End If

            If oUsuario.PermisoPersonasListados = pVIEW Then
                chkPersonasListado.Checked = False
            Else
                chkPersonasListado.Checked = True
            End If
            If oUsuario.PermisoAsistenciaReportes = pVIEW Then
                chkAsistenciaReportes.Checked = False
            Else
                chkAsistenciaReportes.Checked = True
            End If

            If oUsuario.PermisoAccesosVisitasManual = pVIEW Then
                chkVisitasManual.Checked = False
            Else
                chkVisitasManual.Checked = True
            End If

            If oUsuario.PermisoAccesosReportes = pVIEW Then
                chkAccesosReportes.Checked = False
            Else
                chkAccesosReportes.Checked = True
            End If

            If oUsuario.permisoEnvioReportes = pVIEW Then
                chkEnvioReportes.Checked = False
            Else
                chkEnvioReportes.Checked = True
            End If


        End If
    End Sub

    Private Sub NuevoUsuarioToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNuevo.Click
        pNuevoUsuario()

    End Sub

    Private Sub EditarUsuarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEditar.Click
        pEditarUsuario()
    End Sub

    ''' <summary>
    ''' Refuses to edit when no user is loaded (id -1). Otherwise it switches to tEDIT and unlocks
    ''' the editing panels when the logged-in user has pABM.
    ''' </summary>
    Private Sub pEditarUsuario()

        If oUsuario.id = -1 Then
            MessageBox.Show("No se ha seleccionado ningun usuario", "Edicion Usuario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        oUsuario.Operacion = tEDIT 'Edicion
        pInhabilitarControles()
        pHabilitarControlesEdicion()

        'enviamos el foco a apellido
        txtApellido.Select()

    End Sub

    ''' <summary>
    ''' After deleting, the list is reloaded sorted by login, not by surname as at load. The focused
    ''' row, or row 0, then becomes the current user.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pBorrarUsuario()

        General.pCargarListaUsuarios("select * from usuarios order by usuario_login", lvUsuarios)
        pSeleccionarUsuario(True)
        pMostrarUsuario()

    End Sub

    ''' <summary>
    ''' Filters the list by the chosen field with a substring LIKE match. Both the field and the
    ''' text are required. A field text other than the three listed adds no where clause, so all
    ''' users are listed.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim sSQL As String

        If cbBuscarPor.Text = "" Or txtDato.Text = "" Then
            MessageBox.Show("Criterio de busqueda erroneo", "Usuarios")
            Exit Sub
        End If
        sSQL = "select * from usuarios"
        If cbBuscarPor.Text = "Apellido" Then
            sSQL = sSQL + " where usuario_apellido like  '%" & txtDato.Text.Replace("'", "''") & "%'"
        Else
            If cbBuscarPor.Text = "Nombre" Then
                sSQL = sSQL + " where usuario_nombre like '%" & txtDato.Text.Replace("'", "''") & "%'"
            Else
                If cbBuscarPor.Text = "Usuario" Then
                    sSQL = sSQL + " where usuario_login like '%" & txtDato.Text.Replace("'", "''") & "%'"
                End If
            End If
        End If
        General.pCargarListaUsuarios(sSQL, lvUsuarios)

    End Sub

End Class
