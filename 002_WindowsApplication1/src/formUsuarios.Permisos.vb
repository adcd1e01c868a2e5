' Event handlers for the user-administration form's permission panel. Two toolbar labels check or
' clear the whole permission checkbox set at once, and the text fields and many individual
' checkboxes raise a shared pending-edit flag, General.oUsuario.Cambio. The password field also
' raises CambioClave. The handlers here only ever set these flags to True. The cancel button and
' the cancel menu item both call pCancelarUsuario, and the five expandable groups behave as an
' accordion, where expanding one collapses the other four.
Partial Public Class formUsuarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks every permission checkbox, grouped by panel: system, communication, attendance, then
    ''' access. Cambio is raised directly at the end, so the edit is marked pending whichever
    ''' checkbox handlers these assignments do or don't trigger.
    ''' </summary>
    Private Sub ToolStripLabel5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripLabel5.Click
        chkSistemasCfg.Checked = True

        chkUsuarios.Checked = True
        chkAuditoria.Checked = True
        chkMantenimiento.Checked = True
        chkEnvioReportes.Checked = True

        chkCfgComunicacion.Checked = True
        chkRegistradores.Checked = True
        chkRegistros.Checked = True
        chkGrupos.Checked = True
        chkPersonas.Checked = True
        chkPersonasListado.Checked = True
        chkSincro.Checked = True

        chkCfgAsistencia.Checked = True
        chkFeriados.Checked = True
        chkHorarios.Checked = True
        chkJustificaciones.Checked = True
        chkCategorias.Checked = True
        chkNovedades.Checked = True
        chkMMDFichadas.Checked = True
        chkMMDHorario.Checked = True
        chkMMDJustificaciones.Checked = True
        chkMMDOtros.Checked = True
        chkProcesos.Checked = True
        chkConceptos.Checked = True
        chkAsistenciaReportes.Checked = True

        chkEstaciones.Checked = True
        chkDownload.Checked = True
        chkUpload.Checked = True
        chkAccesosAccesos.Checked = True
        chkAccesosCFG.Checked = True
        chkAccesosHorarios.Checked = True
        chkAccesosNotificaciones.Checked = True
        chkAccesosOperaciones.Checked = True
        chkAccesosPerfiles.Checked = True
        chkVisitas.Checked = True
        chkVisitasManual.Checked = True
        chkAccesosReportes.Checked = True

        General.oUsuario.Cambio = True
    End Sub

    ''' <summary>
    ''' Clears the same set of checkboxes that the check-all handler sets; only the grouping
    ''' differs, with Estaciones, Download and Upload listed beside the communication boxes here.
    ''' Both lists are kept by hand, so a new permission checkbox must be added to each of them, or
    ''' check-all and clear-all will skip it.
    ''' </summary>
    Private Sub ToolStripLabel6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripLabel6.Click
        chkSistemasCfg.Checked = False

        chkUsuarios.Checked = False
        chkAuditoria.Checked = False
        chkMantenimiento.Checked = False
        chkEnvioReportes.Checked = False

        chkEstaciones.Checked = False
        chkDownload.Checked = False
        chkUpload.Checked = False
        chkCfgComunicacion.Checked = False
        chkRegistradores.Checked = False
        chkRegistros.Checked = False
        chkGrupos.Checked = False
        chkPersonas.Checked = False
        chkPersonasListado.Checked = False
        chkSincro.Checked = False

        chkCfgAsistencia.Checked = False
        chkFeriados.Checked = False
        chkHorarios.Checked = False
        chkJustificaciones.Checked = False
        chkCategorias.Checked = False
        chkNovedades.Checked = False
        chkMMDFichadas.Checked = False
        chkMMDHorario.Checked = False
        chkMMDJustificaciones.Checked = False
        chkMMDOtros.Checked = False
        chkProcesos.Checked = False
        chkConceptos.Checked = False
        chkAsistenciaReportes.Checked = False

        chkAccesosAccesos.Checked = False
        chkAccesosCFG.Checked = False
        chkAccesosHorarios.Checked = False
        chkAccesosNotificaciones.Checked = False
        chkAccesosOperaciones.Checked = False
        chkAccesosPerfiles.Checked = False
        chkVisitas.Checked = False
        chkVisitasManual.Checked = False
        chkAccesosReportes.Checked = False

        General.oUsuario.Cambio = True
    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item both go through pCancelarUsuario, so a change to cancel
    ''' behaviour belongs there rather than in either handler.
    ''' </summary>
    Private Sub btnCancelar_Click_1(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        pCancelarUsuario()
    End Sub

    Private Sub CancelarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CancelarToolStripMenuItem.Click
        pCancelarUsuario()
    End Sub

    ''' <summary>
    ''' A standard text box raises TextChanged for assignments to Text made in code as well as for
    ''' typing. Code that fills these fields with a user's data therefore also raises Cambio.
    ''' </summary>
    Private Sub txtId_TextChanged(sender As Object, e As EventArgs) Handles txtId.TextChanged
        General.oUsuario.Cambio = True
    End Sub

    Private Sub txtApellido_TextChanged(sender As Object, e As EventArgs) Handles txtApellido.TextChanged
        General.oUsuario.Cambio = True
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged
        General.oUsuario.Cambio = True
    End Sub

    Private Sub txtLogin_TextChanged(sender As Object, e As EventArgs) Handles txtLogin.TextChanged
        General.oUsuario.Cambio = True
    End Sub

    ''' <summary>
    ''' A password edit raises CambioClave as well as Cambio, so code reading the flags can tell a
    ''' password change apart from other edits. Filling txtClave from code raises both flags in the
    ''' same way.
    ''' </summary>
    Private Sub txtClave_TextChanged(sender As Object, e As EventArgs) Handles txtClave.TextChanged
        General.oUsuario.Cambio = True
        General.oUsuario.CambioClave = True
    End Sub

    ''' <summary>
    ''' Each of these Click handlers only marks the user as changed. Not every permission box has
    ''' one; chkAuditoria, chkEnvioReportes, chkPersonasListado and chkAsistenciaReportes, for
    ''' example, have none in this file. Toggling one of those sets no flag here.
    ''' </summary>
    Private Sub chkUsuarios_Click(sender As System.Object, e As System.EventArgs) Handles chkUsuarios.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkMantenimiento_Click(sender As System.Object, e As System.EventArgs) Handles chkMantenimiento.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkGrupos_Click(sender As System.Object, e As System.EventArgs) Handles chkGrupos.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkUpload_Click(sender As System.Object, e As System.EventArgs) Handles chkUpload.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkDownload_Click(sender As System.Object, e As System.EventArgs) Handles chkDownload.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkRegistradores_Click(sender As System.Object, e As System.EventArgs) Handles chkRegistradores.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkEstaciones_Click(sender As System.Object, e As System.EventArgs) Handles chkEstaciones.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkCfgComunicacion_Click(sender As System.Object, e As System.EventArgs) Handles chkCfgComunicacion.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkPersonas_Click(sender As System.Object, e As System.EventArgs) Handles chkPersonas.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkRegistros_Click(sender As System.Object, e As System.EventArgs) Handles chkRegistros.Click
        General.oUsuario.Cambio = True
    End Sub

    ''' <summary>
    ''' Despite its general name, this handler is wired only to chkMMDFichadas. chkMMDHorario,
    ''' chkMMDJustificaciones and chkMMDOtros are not listed in its Handles clause.
    ''' </summary>
    Private Sub chkMMD_Click(sender As System.Object, e As System.EventArgs) Handles chkMMDFichadas.Click
        General.oUsuario.Cambio = True
    End Sub

    ''' <summary>
    ''' The handler name lacks the chk prefix, but the Handles clause binds it to
    ''' chkNovedades.Click.
    ''' </summary>
    Private Sub Novedades_Click(sender As System.Object, e As System.EventArgs) Handles chkNovedades.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkCategorias_Click(sender As System.Object, e As System.EventArgs) Handles chkCategorias.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkFeriados_Click(sender As System.Object, e As System.EventArgs) Handles chkFeriados.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkJustificaciones_Click(sender As System.Object, e As System.EventArgs) Handles chkJustificaciones.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkHorarios_Click(sender As System.Object, e As System.EventArgs) Handles chkHorarios.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkConceptos_Click(sender As System.Object, e As System.EventArgs) Handles chkConceptos.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkProcesos_Click(sender As System.Object, e As System.EventArgs) Handles chkProcesos.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkCfgAsistencia_Click(sender As System.Object, e As System.EventArgs) Handles chkCfgAsistencia.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkAccesosNotificaciones_Click(sender As System.Object, e As System.EventArgs) Handles chkAccesosNotificaciones.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkVisitas_Click(sender As System.Object, e As System.EventArgs) Handles chkVisitas.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub lvUsuarios_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvUsuarios.SelectedIndexChanged

    End Sub

    Private Sub chkAccesosCFG_Click(sender As System.Object, e As System.EventArgs) Handles chkAccesosCFG.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkAccesosHorarios_Click(sender As System.Object, e As System.EventArgs) Handles chkAccesosHorarios.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkAccesosAccesos_Click(sender As System.Object, e As System.EventArgs) Handles chkAccesosAccesos.Click
        General.oUsuario.Cambio = True
    End Sub

    ''' <summary>
    ''' chkAccesosCFG has both this CheckedChanged handler and the Click handler above, so one user
    ''' click can run both of them. Setting Cambio to True twice leaves it True.
    ''' </summary>
    Private Sub chkAccesosCFG_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkAccesosCFG.CheckedChanged
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkAccesosPerfiles_Click(sender As System.Object, e As System.EventArgs) Handles chkAccesosPerfiles.Click
        General.oUsuario.Cambio = True
    End Sub

    Private Sub chkSincro_Click(sender As System.Object, e As System.EventArgs) Handles chkSincro.Click
        General.oUsuario.Cambio = True
    End Sub

    ''' <summary>
    ''' Collapses the other four groups when Accesos opens. Each collapse raises that group's own
    ''' ExpandChange, but its handler acts only when its own group is expanded, so there is no
    ''' cascade. For example, expanding Accesos while Personas is open collapses Personas, and the
    ''' Personas handler then sees Expanded False and does nothing.
    ''' </summary>
    Private Sub ebGrupoAccesos_ExpandChange(sender As System.Object, e As System.EventArgs) Handles ebGrupoAccesos.ExpandChange
        If ebGrupoAccesos.Expanded = True Then
            ebGrupoPersonas.Expanded = False
            ebGrupoSistema.Expanded = False
            ebGrupoAsistencia.Expanded = False
            ebGrupoComunicacion.Expanded = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same accordion rule for the Sistema group. Each of the five handlers names the
    ''' other four groups explicitly, so adding a group means adding it to all five lists and giving
    ''' it its own handler.
    ''' </summary>
    Private Sub ebGrupoSistema_ExpandChange(sender As System.Object, e As System.EventArgs) Handles ebGrupoSistema.ExpandChange
        If ebGrupoSistema.Expanded = True Then
            ebGrupoPersonas.Expanded = False
            ebGrupoAccesos.Expanded = False
            ebGrupoAsistencia.Expanded = False
            ebGrupoComunicacion.Expanded = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the accordion rule for Asistencia, listing Personas, Accesos, Sistema and
    ''' Comunicacion as the groups to collapse.
    ''' </summary>
    Private Sub ebGrupoAsistencia_ExpandChange(sender As System.Object, e As System.EventArgs) Handles ebGrupoAsistencia.ExpandChange
        If ebGrupoAsistencia.Expanded = True Then
            ebGrupoPersonas.Expanded = False
            ebGrupoAccesos.Expanded = False
            ebGrupoSistema.Expanded = False
            ebGrupoComunicacion.Expanded = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the accordion rule for Comunicacion. The other groups are listed in a different
    ''' order here, but the set is the same four.
    ''' </summary>
    Private Sub ebGrupoComunicacion_ExpandChange(sender As System.Object, e As System.EventArgs) Handles ebGrupoComunicacion.ExpandChange
        If ebGrupoComunicacion.Expanded = True Then
            ebGrupoAccesos.Expanded = False
            ebGrupoAsistencia.Expanded = False
            ebGrupoPersonas.Expanded = False
            ebGrupoSistema.Expanded = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the accordion rule for Personas. Collapsing runs only on expansion, so collapsing
    ''' Personas by hand leaves the other groups as they are; all five groups can be closed at once.
    ''' </summary>
    Private Sub ebGrupoPersonas_ExpandChange(sender As System.Object, e As System.EventArgs) Handles ebGrupoPersonas.ExpandChange
        If ebGrupoPersonas.Expanded = True Then
            ebGrupoSistema.Expanded = False
            ebGrupoAccesos.Expanded = False
            ebGrupoAsistencia.Expanded = False
            ebGrupoComunicacion.Expanded = False
        End If
    End Sub

End Class
