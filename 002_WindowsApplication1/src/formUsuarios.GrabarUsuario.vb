Imports System.Data.OleDb
Partial Public Class formUsuarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the user being created or edited. It snapshots the stored record for the audit trail
    ''' and validates the text boxes, stopping at the first problem. It then copies the form into
    ''' oUsuario and turns each check box into a permission value. Next it writes the record through
    ''' fAltaUsuario or fEditarUSuario, and logs an audit row only when Cambio is set. Finally it
    ''' reloads the list and returns the form to view mode.
    ''' </summary>
    Private Sub pGrabarUsuario()
        Dim r As Integer

        ' oAuditoria gathers the fields of one audit row. The insert further down reads it, and
        ' nothing else does.
        Dim oAuditoria As New cAuditoria
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand
        ' The audit row is credited to the logged-in user (oUsuarioLogueado), not to the user
        ' being edited.
        oAuditoria.Usuario = oUsuarioLogueado.id
        ' Now is read once here, so the audit row carries the moment the save started, not the
        ' moment of the insert.
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Usuarios"
        ' Antes is built before any form value reaches oUsuario, so it holds the record as stored.
        ' Each permission joins the text by string concatenation. For a new user it is cleared
        ' again in the tNEW branch.
        oAuditoria.Antes = _
        "AyN: " & oUsuario.Apellido & " " & oUsuario.Nombre & _
        ", Log: " & oUsuario.Login & _
        ", CFG_Sist: " & oUsuario.PermisoSistemaCfg & _
        ", CFG_Asis: " & oUsuario.PermisoAsistenciaCfg & _
        ", Cat: " & oUsuario.PermisoCategorias & _
        ", Com_cfg: " & oUsuario.PermisoComunicacionCfg & _
        ", Fer: " & oUsuario.PermisoFeriados & _
        ", Gru: " & oUsuario.PermisoGrupos & _
        ", Hor: " & oUsuario.PermisoHorarios & _
        ", Jus: " & oUsuario.PermisoJustificaciones & _
        ", MMD_Fic: " & oUsuario.PermisoMMDFichadas & _
        ", MMD_Hor: " & oUsuario.PermisoMMDHorario & _
        ", MMD_Jus: " & oUsuario.PermisoMMDJustificaciones & _
        ", MMD_otros: " & oUsuario.PermisoMMDotros & _
        ", Nov: " & oUsuario.PermisoNovedades & _
        ", Per: " & oUsuario.PermisoPersonas & _
        ", PerSincro: " & oUsuario.PermisoSincro & _
        ", Prcs: " & oUsuario.PermisoProcesos & _
        ", Reg: " & oUsuario.PermisoRegistradores & _
        ", Usu: " & oUsuario.PermisoUsuarios & _
        ", CFG_Acc: " & oUsuario.PermisoAccesosCFG & _
        ", AcHor: " & oUsuario.PermisoAccesosHorarios & _
        ", AcAcc: " & oUsuario.PermisoAccesosAccesos & _
        ", AcPerf: " & oUsuario.PermisoAccesosPerfiles & _
        ", AcNoti: " & oUsuario.PermisoAccesosNotificaciones & _
        ", AcVis: " & oUsuario.PermisoAccesosVisitas & _
        ", AcOpe: " & oUsuario.PermisoAccesosOperaciones & _
        ", Aud: " & oUsuario.PermisoAuditoria & _
        ", PerLst: " & oUsuario.PermisoPersonasListados & _
        ", AsRpt: " & oUsuario.PermisoAsistenciaReportes & _
        ", AcVisMan: " & oUsuario.PermisoAccesosVisitasManual & _
        ", AcRpt: " & oUsuario.PermisoAccesosReportes & _
        ", EnvRpt: " & oUsuario.permisoEnvioReportes

        ' Only tVIEW is handled here. In view mode nothing is being edited, so the save stops
        ' before any validation or write.
        Select Case oUsuario.Operacion
            Case tVIEW
                MessageBox.Show("No hay ningun usuario editado o para dar de alta", "Grabacion de usuario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
        End Select

        ' An empty surname is allowed after confirmation. Answering No puts the cursor back in the
        ' box and stops the save.
        If txtApellido.Text = "" Then
            If MessageBox.Show("No ha completado el apellido del usuario, desea grabar de todas formas?", "Confirmacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                txtApellido.Select()
                Exit Sub
            End If
        End If

        ' Length is checked separately from emptiness. A 21-character surname is always rejected,
        ' while an empty one can pass with confirmation.
        If txtApellido.Text.Length > 20 Then
            MessageBox.Show("El campo apellido acepta solo 20 caracteres. Reingrese", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtApellido.Select()
            Exit Sub
        End If
        ' The name follows the same two rules as the surname: empty needs confirmation, and over
        ' 20 characters is rejected.
        If txtNombre.Text = "" Then
            If MessageBox.Show("No ha completado el nombre del usuario, desea grabar de todas formas?", "Confirmacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                txtNombre.Select()
                Exit Sub
            End If
        End If

        If txtNombre.Text.Length > 20 Then
            MessageBox.Show("El campo Nombre acepta solo 20 caracteres. Reingrese", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNombre.Select()
            Exit Sub
        End If


        ' Unlike surname and name, the login can never be empty, so no confirmation is offered.
        If txtLogin.Text = "" Then
            MessageBox.Show("No puede dejar en blanco el campo Usuario.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLogin.Select()
            Exit Sub
        End If

        ' The login is capped at 10 characters. An 11-character entry stops the save with the
        ' cursor in the box.
        If txtLogin.Text.Length > 10 Then
            MessageBox.Show("El campo usuario acepta solo 10 caracteres. Reingrese", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLogin.Select()
            Exit Sub
        End If

        ' The 10-character cap applies to the plain text typed. The value stored later is the
        ' hash, not this text.
        If txtClave.Text.Length > 10 Then
            MessageBox.Show("El campo Clave acepta solo 10 caracteres. Reingrese", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtClave.Select()
            Exit Sub
        End If

        ' An empty password asks for confirmation only when creating a user. During an edit an
        ' empty box passes silently.
        If txtClave.Text = "" Then
            If oUsuario.Operacion = tNEW Then
                If MessageBox.Show("No ha ingresado una clave para el usaurio, desea contiuar grabando de todas formas?.", "Confirmacion", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    txtClave.Select()
                    Exit Sub
                End If
            End If
        End If

        ' Nothing is copied into oUsuario until every check above has passed. Any earlier Exit Sub
        ' therefore leaves the object as it was.
        oUsuario.Apellido = txtApellido.Text
        oUsuario.Nombre = txtNombre.Text
        oUsuario.Login = txtLogin.Text

        ' CambioClave is set by the password box's TextChanged handler. When it is False, Clave
        ' keeps whatever value oUsuario already holds, and no hash is computed.
        If oUsuario.CambioClave = True Then
            ' The stored password is the result of GenerarHashMD5, not the typed text. The hash
            ' never appears in the audit strings.
            oUsuario.Clave = GenerarHashMD5(txtClave.Text)
        End If

        ' Each block from here on follows one rule: a checked box gives pABM, an unchecked one
        ' gives pVIEW. For example, leaving chkGrupos unchecked stores pVIEW in PermisoGrupos.
        If chkRegistros.Checked = True Then
            oUsuario.PermisoRegistros = pABM
        Else
            oUsuario.PermisoRegistros = pVIEW
        End If

        If chkUsuarios.Checked = True Then
            oUsuario.PermisoUsuarios = pABM
        Else
            oUsuario.PermisoUsuarios = pVIEW
        End If

        If chkCfgComunicacion.Checked = True Then
            oUsuario.PermisoComunicacionCfg = pABM
        Else
            oUsuario.PermisoComunicacionCfg = pVIEW
        End If

        If chkRegistradores.Checked = True Then
            oUsuario.PermisoRegistradores = pABM
        Else
            oUsuario.PermisoRegistradores = pVIEW
        End If


        If chkGrupos.Checked = True Then
            oUsuario.PermisoGrupos = pABM
        Else
            oUsuario.PermisoGrupos = pVIEW
        End If

        If chkPersonas.Checked = True Then
            oUsuario.PermisoPersonas = pABM
        Else
            oUsuario.PermisoPersonas = pVIEW
        End If

        If chkSincro.Checked = True Then
            oUsuario.PermisoSincro = pABM
        Else
            oUsuario.PermisoSincro = pVIEW
        End If

        If chkCfgAsistencia.Checked = True Then
            oUsuario.PermisoAsistenciaCfg = pABM
        Else
            oUsuario.PermisoAsistenciaCfg = pVIEW
        End If

        If chkFeriados.Checked = True Then
            oUsuario.PermisoFeriados = pABM
        Else
            oUsuario.PermisoFeriados = pVIEW
        End If


        If chkHorarios.Checked = True Then
            oUsuario.PermisoHorarios = pABM
        Else
            oUsuario.PermisoHorarios = pVIEW
        End If

        If chkJustificaciones.Checked = True Then
            oUsuario.PermisoJustificaciones = pABM
        Else
            oUsuario.PermisoJustificaciones = pVIEW
        End If

        If chkCategorias.Checked = True Then
            oUsuario.PermisoCategorias = pABM
        Else
            oUsuario.PermisoCategorias = pVIEW
        End If

        If chkNovedades.Checked = True Then
            oUsuario.PermisoNovedades = pABM
        Else
            oUsuario.PermisoNovedades = pVIEW
        End If

        If chkMMDFichadas.Checked = True Then
            oUsuario.PermisoMMDFichadas = pABM
        Else
            oUsuario.PermisoMMDFichadas = pVIEW
        End If

        If chkMMDHorario.Checked = True Then
            oUsuario.PermisoMMDHorario = pABM
        Else
            oUsuario.PermisoMMDHorario = pVIEW
        End If

        If chkMMDJustificaciones.Checked = True Then
            oUsuario.PermisoMMDJustificaciones = pABM
        Else
            oUsuario.PermisoMMDJustificaciones = pVIEW
        End If
        If chkMMDOtros.Checked = True Then
            oUsuario.PermisoMMDotros = pABM
        Else
            oUsuario.PermisoMMDotros = pVIEW
        End If

        If chkProcesos.Checked = True Then
            oUsuario.PermisoProcesos = pABM
        Else
            oUsuario.PermisoProcesos = pVIEW
        End If
        If chkMantenimiento.Checked = True Then
            oUsuario.PermisoMantenimiento = pABM
        Else
            oUsuario.PermisoMantenimiento = pVIEW
        End If

        If chkEstaciones.Checked = True Then
            oUsuario.PermisoEstaciones = pABM
        Else
            oUsuario.PermisoEstaciones = pVIEW
        End If

        If chkDownload.Checked = True Then
            oUsuario.PermisoDownload = pABM
        Else
            oUsuario.PermisoDownload = pVIEW
        End If

        If chkUpload.Checked = True Then
            oUsuario.PermisoUpload = pABM
        Else
            oUsuario.PermisoUpload = pVIEW
        End If

        If chkConceptos.Checked = True Then
            oUsuario.PermisoConceptos = pABM
        Else
            oUsuario.PermisoConceptos = pVIEW
        End If

        If chkAccesosCFG.Checked = True Then
            oUsuario.PermisoAccesosCFG = pABM
        Else
            oUsuario.PermisoAccesosCFG = pVIEW
        End If
        If chkAccesosHorarios.Checked = True Then
            oUsuario.PermisoAccesosHorarios = pABM
        Else
            oUsuario.PermisoAccesosHorarios = pVIEW
        End If
        If chkAccesosAccesos.Checked = True Then
            oUsuario.PermisoAccesosAccesos = pABM
        Else
            oUsuario.PermisoAccesosAccesos = pVIEW
        End If
        If chkAccesosPerfiles.Checked = True Then
            oUsuario.PermisoAccesosPerfiles = pABM
        Else
            oUsuario.PermisoAccesosPerfiles = pVIEW
        End If
        If chkAccesosNotificaciones.Checked = True Then
            oUsuario.PermisoAccesosNotificaciones = pABM
        Else
            oUsuario.PermisoAccesosNotificaciones = pVIEW
        End If

        If chkVisitas.Checked = True Then
            oUsuario.PermisoAccesosVisitas = pABM
        Else
            oUsuario.PermisoAccesosVisitas = pVIEW
        End If
        If chkSistemasCfg.Checked = True Then
            oUsuario.PermisoSistemaCfg = pABM
        Else
            oUsuario.PermisoSistemaCfg = pVIEW
        End If

        If chkAccesosOperaciones.Checked = True Then
            oUsuario.PermisoAccesosOperaciones = pABM
        Else
            oUsuario.PermisoAccesosOperaciones = pVIEW
        End If

        If chkAuditoria.Checked = True Then
            oUsuario.PermisoAuditoria = pABM
        Else
            oUsuario.PermisoAuditoria = pVIEW
        End If


        If chkPersonasListado.Checked = True Then
            oUsuario.PermisoPersonasListados = pABM
        Else
            oUsuario.PermisoPersonasListados = pVIEW
        End If

        If chkAsistenciaReportes.Checked = True Then
            oUsuario.PermisoAsistenciaReportes = pABM
        Else
            oUsuario.PermisoAsistenciaReportes = pVIEW
        End If

        If chkVisitasManual.Checked = True Then
            oUsuario.PermisoAccesosVisitasManual = pABM
        Else
            oUsuario.PermisoAccesosVisitasManual = pVIEW
        End If

        If chkAccesosReportes.Checked = True Then
            oUsuario.PermisoAccesosReportes = pABM
        Else
            oUsuario.PermisoAccesosReportes = pVIEW
        End If

        ' This is the last permission mapping. Despues below is built from the values just
        ' assigned.
        If chkEnvioReportes.Checked = True Then
            oUsuario.permisoEnvioReportes = pABM
        Else
            oUsuario.permisoEnvioReportes = pVIEW
        End If

        ' Despues uses the same labels and order as Antes, so the two strings can be compared
        ' field by field. A password change is recorded only as a marker placed right after the
        ' name.
        oAuditoria.Despues = "AyN: " & oUsuario.Apellido & " " & oUsuario.Nombre
        If oUsuario.CambioClave Then oAuditoria.Despues = oAuditoria.Despues & "; Cambio de clave"
        oAuditoria.Despues = oAuditoria.Despues & _
        ", Log: " & oUsuario.Login & _
        ", CFG_Sist: " & oUsuario.PermisoSistemaCfg & _
        ", CFG_Asis: " & oUsuario.PermisoAsistenciaCfg & _
        ", Cat: " & oUsuario.PermisoCategorias & _
        ", Com_cfg: " & oUsuario.PermisoComunicacionCfg & _
        ", Fer: " & oUsuario.PermisoFeriados & _
        ", Gru: " & oUsuario.PermisoGrupos & _
        ", Hor: " & oUsuario.PermisoHorarios & _
        ", Jus: " & oUsuario.PermisoJustificaciones & _
        ", MMD_Fic: " & oUsuario.PermisoMMDFichadas & _
        ", MMD_Hor: " & oUsuario.PermisoMMDHorario & _
        ", MMD_Jus: " & oUsuario.PermisoMMDJustificaciones & _
        ", MMD_otros: " & oUsuario.PermisoMMDotros & _
        ", Nov: " & oUsuario.PermisoNovedades & _
        ", Per: " & oUsuario.PermisoPersonas & _
        ", PerSincro: " & oUsuario.PermisoSincro & _
        ", Prcs: " & oUsuario.PermisoProcesos & _
        ", Reg: " & oUsuario.PermisoRegistradores & _
        ", Usu: " & oUsuario.PermisoUsuarios & _
        ", CFG_Acc: " & oUsuario.PermisoAccesosCFG & _
        ", AcHor: " & oUsuario.PermisoAccesosHorarios & _
        ", AcAcc: " & oUsuario.PermisoAccesosAccesos & _
        ", AcPerf: " & oUsuario.PermisoAccesosPerfiles & _
        ", AcNoti: " & oUsuario.PermisoAccesosNotificaciones & _
        ", AcVis: " & oUsuario.PermisoAccesosVisitas & _
        ", AcOpe: " & oUsuario.PermisoAccesosOperaciones & _
        ", Aud: " & oUsuario.PermisoAuditoria & _
        ", PerLst: " & oUsuario.PermisoPersonasListados & _
        ", AsRpt: " & oUsuario.PermisoAsistenciaReportes & _
        ", AcVisMan: " & oUsuario.PermisoAccesosVisitasManual & _
        ", AcRpt: " & oUsuario.PermisoAccesosReportes & _
        ", EnvRpt: " & oUsuario.permisoEnvioReportes
        ' Case Else covers every operation except tNEW. tVIEW cannot reach this point because of
        ' the earlier check.
        Select Case oUsuario.Operacion
            Case tNEW
                ' A new user has no previous state, so the Antes snapshot taken at the start is
                ' discarded.
                oAuditoria.Antes = ""
                oAuditoria.Operacion = "Alta"
                ' fAltaUsuario returns the new id when it is positive. Zero and negative results
                ' are treated as errors.
                r = fAltaUsuario(oCNX, oUsuario)
                If r > 0 Then
                    oUsuario.id = r
                Else
                    ' eLOGIN marks a login that is already taken. Every other non-positive result
                    ' is reported as unknown.
                    Select Case r
                        Case eLOGIN
                            MessageBox.Show("El usuario ingresado ya existe, selecciones otro codigo para ingreso al sistema.", "Alta de usuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            ' Select followed by SelectAll highlights the duplicate login, so
                            ' typing replaces it at once.
                            txtLogin.Select()
                            txtLogin.SelectAll()
                            ' Leaving here keeps Operacion unchanged, so the form stays in its
                            ' current mode and the user can correct the login and save again.
                            Exit Sub
                        Case Else
                            MessageBox.Show("Error desconocido", "Alta de usuario", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                    End Select
                End If

            Case Else
                oAuditoria.Operacion = "Edicion"
                ' fEditarUSuario signals success with 0, unlike the add path, which signals it
                ' with a positive id.
                r = fEditarUSuario(oCNX, oUsuario)
                If r = 0 Then
                    MessageBox.Show("Se ha actualizado al usuario con exito.", "Edicion de usuario", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Select Case r
                        Case eLOGIN
                            MessageBox.Show("No se actualizaron los datos del usuario por que el usuario (login) ingresado ya existe.", "Edicion de usuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            txtLogin.Select()
                            txtLogin.SelectAll()
                            Exit Sub
                        Case Else
                            MessageBox.Show("No se actualizaron los datos del usuario debido a un error desconocido.", "Edicion de usuario", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                    End Select
                End If

        End Select

        ' The audit row is written only when Cambio is set. The TextChanged and Click handlers set
        ' it, so a save with no user edits is not logged.
        If oUsuario.Cambio = True Then
            'PARTE DE AUDITORIA
            'grabo el log de auditoria por que hubo algun campo modificado

            Try


                ' cmd is local and new on each call. The parameters added below therefore never
                ' pile up across saves.
                cmd.Connection = oCNX

                ' The shared connection is opened only if it is closed, and it is not closed again
                ' here.
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                Dim fs As String
                ' tipoBD must equal "SQL-Server" exactly to take this branch. Any other value
                ' falls through to the plain insert.
                If oSistemaCFG.tipoBD = "SQL-Server" Then
                    ' The date is built by hand in the yyyy-mm-dd hh:mi:ss layout that style 120
                    ' expects. Month 3 becomes "03" and 7 seconds becomes "07", so the text reads
                    ' the same regardless of the PC's regional settings.
                    fs = oAuditoria.Fecha.Year & "-" & Format(oAuditoria.Fecha.Month, "00") & "-" & Format(oAuditoria.Fecha.Day, "00") & " " & _
                        Format(oAuditoria.Fecha.Hour, "00") & ":" & Format(oAuditoria.Fecha.Minute, "00") & ":" & Format(oAuditoria.Fecha.Second, "00")

                    ' The date column is filled by parsing the string with SQL Server's convert
                    ' and style 120.
                    cmd.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) values " & _
                        "( convert(datetime,?,120), ?, ?, ?, ?, ?)"
                    cmd.Parameters.AddWithValue("@fecha", fs)

                Else


                    cmd.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) values " & _
                        "(?, ?, ?, ?, ?, ?)"
                    ' On the other databases the date is sent as CStr text. That text follows the
                    ' current culture's date and time format.
                    cmd.Parameters.AddWithValue("@fecha", CStr(oAuditoria.Fecha))
                End If
                ' OleDb binds ? markers by position and ignores these names. The AddWithValue
                ' calls must stay in the same order as the column list: fecha, usuario, funcion,
                ' antes, despues, operacion.
                cmd.Parameters.AddWithValue("@usuario", oAuditoria.Usuario)
                cmd.Parameters.AddWithValue("@funcion", oAuditoria.Funcion)
                cmd.Parameters.AddWithValue("@antes", oAuditoria.Antes)
                cmd.Parameters.AddWithValue("@despues", oAuditoria.Despues)
                cmd.Parameters.AddWithValue("@operacion", oAuditoria.Operacion)
                cmd.ExecuteNonQuery()
            Catch e As Exception
                ' A failed audit insert only shows a warning that includes the SQL text. The user
                ' record is already saved, and the refresh below still runs.
                MessageBox.Show("Error: " & e.Message & ". cmd: " & cmd.CommandText, "Rutina auditoria grabacion de usuarios", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        End If

        ' The list is reloaded from the database ordered by login, so a new or renamed user
        ' appears in its sorted place.
        pCargarListaUsuarios("select * from usuarios order by usuario_login", lvUsuarios)
        pSeleccionarUsuario(False)
        pMostrarUsuario()

        ' Operacion goes back to tVIEW before the controls are refreshed. A second save without
        ' starting a new edit then stops at the first check.
        oUsuario.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()

    End Sub

    ''' <summary>
    ''' Empties the text boxes and checks the permission boxes listed here. Setting Text raises
    ''' TextChanged, so clearing a box that had text also sets Cambio. Setting Checked raises no
    ''' Click, so these assignments do not set Cambio.
    ''' </summary>
    Private Sub pLimpiarControles()
        txtId.Text = ""
        txtApellido.Text = ""
        txtNombre.Text = ""
        txtLogin.Text = ""
        txtClave.Text = ""

        chkRegistros.Checked = True
        chkSistemasCfg.Checked = True
        chkUsuarios.Checked = True
        chkMantenimiento.Checked = True
        chkEnvioReportes.Checked = True

        chkRegistradores.Checked = True

        chkCfgComunicacion.Checked = True

        chkGrupos.Checked = True
        chkPersonas.Checked = True

        chkHorarios.Checked = True
        chkJustificaciones.Checked = True
        chkFeriados.Checked = True
        chkCfgAsistencia.Checked = True

        chkCategorias.Checked = True
        chkNovedades.Checked = True
        chkMMDFichadas.Checked = True
        chkMMDHorario.Checked = True
        chkMMDJustificaciones.Checked = True
        chkMMDOtros.Checked = True
        chkProcesos.Checked = True

        chkAccesosCFG.Checked = True
        chkAccesosHorarios.Checked = True
        chkAccesosAccesos.Checked = True
        chkAccesosPerfiles.Checked = True
        chkAccesosNotificaciones.Checked = True
        chkAccesosOperaciones.Checked = True
        chkSincro.Checked = True
        chkEstaciones.Checked = True
        chkDownload.Checked = True
        chkUpload.Checked = True
        chkConceptos.Checked = True
        chkVisitas.Checked = True
    End Sub
    ''' <summary>
    ''' Marks every row of lvUsuarios as checked. On an empty list Count - 1 is -1, and the loop
    ''' does not run.
    ''' </summary>
    Private Sub SeleccionarTodosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeleccionarTodosToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' The edit menu item and pEditarUsuario share one path for entering edit mode.
    ''' </summary>
    Private Sub tsmEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEditar.Click
        pEditarUsuario()
    End Sub

    ''' <summary>
    ''' Clears the check mark on every row of lvUsuarios.
    ''' </summary>
    Private Sub SeleccionarNingunoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeleccionarNingunoToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Same loop as SeleccionarNingunoToolStripMenuItem_Click: every row is unchecked.
    ''' </summary>
    Private Sub ToolStripLabel8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel8.Click
        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Same loop as SeleccionarTodosToolStripMenuItem_Click: every row is checked.
    ''' </summary>
    Private Sub ToolStripLabel7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel7.Click
        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Despite its name, this handler only checks every row of lvUsuarios. It does not call
    ''' pNuevoUsuario.
    ''' </summary>
    Private Sub NuevoUsuarioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuevoUsuarioToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' This handler only unchecks every row of lvUsuarios. It does not call pBorrarUsuario.
    ''' </summary>
    Private Sub BorrarUsuarioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BorrarUsuarioToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. btnNuevo_Click_1 is the one bound to btnNuevo.Click.
    ''' </summary>
    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pNuevoUsuario()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. btnGrabar_Click_1 carries the binding to
    ''' btnGrabar.Click.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pGrabarUsuario()
    End Sub
    Private Sub pBorrar()
        ' Permission is checked against the logged-in user, not the one shown. Only pABM allows
        ' the delete; any other value shows the denial message and changes nothing.
        If oUsuarioLogueado.PermisoUsuarios = pABM Then
            pBorrarUsuario()
            ' The list is reloaded after the delete so the removed row disappears.
            ' pSeleccionarUsuario is then called with True, whereas the save path passes False.
            pCargarListaUsuarios("select * from usuarios order by usuario_login", lvUsuarios)

            pSeleccionarUsuario(True)
            pMostrarUsuario()
        Else
            MessageBox.Show("Ud. no tiene permisos para realizar la operacion", "Permiso denegado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Cancel returns to view mode through the same pair of control calls that ends a save. Setting
    ''' Operacion to tVIEW last makes any later save stop at the tVIEW check.
    ''' </summary>
    Private Sub pCancelarUsuario()
        pInhabilitarControles()
        pHabilitarControles()
        pMostrarUsuario()
        oUsuario.Operacion = tVIEW
    End Sub

    ''' <summary>
    ''' Closes the form. Edits not yet saved are not written.
    ''' </summary>
    Private Sub btnSalir_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnBorrar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        pBorrar()
    End Sub

    ''' <summary>
    ''' The button, tsmGrabar and btnGrabar_Click all route to pGrabarUsuario, so every save follows
    ''' the same validation and audit steps.
    ''' </summary>
    Private Sub btnGrabar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        pGrabarUsuario()
    End Sub

    Private Sub btnNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        pNuevoUsuario()
    End Sub

    ''' <summary>
    ''' The save menu item runs the same routine as the save button.
    ''' </summary>
    Private Sub tsmGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGrabar.Click
        pGrabarUsuario()
    End Sub


End Class
