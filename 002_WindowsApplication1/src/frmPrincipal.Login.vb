Imports System.Data
Imports System.Data.OleDb
Imports ADODB
Imports r4nd_class
Imports ToolBoxWindowsApplication


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        Dim sSql As String
        Dim sClave As String
        Dim bGrabarClave As Boolean
        Dim comando As New OleDbCommand
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim bEsLITE As Boolean

        ' The licence cap on employee records. When oRockey.Legajos is above zero and
        ' fControlLegajosLITE reports True for oCNX, a warning quoting the cap is shown and the
        ' form is asked to close. VB's And evaluates both sides, so fControlLegajosLITE is called
        ' even when the cap is zero.
        If oRockey.Legajos > 0 And fControlLegajosLITE(oCNX, 0) Then
            MessageBox.Show("Hay mas de " & oRockey.Legajos & " legajos. Su version no lo permite. Contactese con su proveedor.", "Control version LITE", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End If

        'Buscar el usuario
        oUsuarioLogueado = fBuscarDatosUsuario(oCNX, -1, txtUsuario.Text)

        ' bGrabarClave is the login success flag. Only the three accepting branches below set it
        ' to True, and the whole screen setup at the end of this method runs only when it is True.
        bGrabarClave = False
        ' The id returned by fBuscarDatosUsuario picks the branch. A positive id is a stored user,
        ' and -2 is handled as the programmer entry. Any other value, such as 0 or -1, is reported
        ' as a user that does not exist. A stored user with an empty Clave is accepted with any
        ' typed password. Otherwise the GenerarHashMD5 text of the typed password must equal the
        ' stored Clave.
        If oUsuarioLogueado.id > 0 Then
            'Verificar la clave
            If oUsuarioLogueado.Clave.Length = 0 Then
                'No hay clave
                bGrabarClave = True
            Else
                'Ya tiene clave
                If oUsuarioLogueado.Clave = GenerarHashMD5(txtClave.Text) Then
                    'Coincidieron las claves
                    bGrabarClave = True
                Else
                    ' A wrong password leaves bGrabarClave False, so the panels, menu and timers
                    ' stay as they were and the user can retry.
                    MessageBox.Show("Usuario y/o clave incrrectos. Reintente", "Ingreso al sistema", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        ElseIf oUsuarioLogueado.id = -2 Then
            'Entro con la clave del programador
            oUsuarioLogueado.Apellido = "Sin"
            ' The programmer entry gets a fixed name, which is shown later as "SIN, USUARIO". Each
            ' permission listed below is set to "0". PermisoProcesos and PermisoSistemaCfg are not
            ' set here, so they keep whatever fBuscarDatosUsuario returned.
            oUsuarioLogueado.Nombre = "Usuario"
            oUsuarioLogueado.PermisoAsistenciaCfg = "0"
            oUsuarioLogueado.PermisoCategorias = "0"
            oUsuarioLogueado.PermisoRegistros = "0"
            oUsuarioLogueado.PermisoComunicacionCfg = "0"
            oUsuarioLogueado.PermisoFeriados = "0"
            oUsuarioLogueado.PermisoGrupos = "0"
            oUsuarioLogueado.PermisoHorarios = "0"
            oUsuarioLogueado.PermisoJustificaciones = "0"
            oUsuarioLogueado.PermisoMMDFichadas = "0"
            oUsuarioLogueado.PermisoMMDHorario = "0"
            oUsuarioLogueado.PermisoMMDJustificaciones = "0"
            oUsuarioLogueado.PermisoMMDotros = "0"
            oUsuarioLogueado.PermisoNovedades = "0"
            oUsuarioLogueado.PermisoPersonas = "0"
            oUsuarioLogueado.PermisoRegistradores = "0"
            oUsuarioLogueado.PermisoUsuarios = "0"
            oUsuarioLogueado.PermisoConceptos = "0"
            oUsuarioLogueado.PermisoDownload = "0"
            oUsuarioLogueado.PermisoEstaciones = "0"
            oUsuarioLogueado.PermisoMantenimiento = "0"
            oUsuarioLogueado.PermisoUpload = "0"

            oUsuarioLogueado.PermisoAccesosCFG = "0"
            oUsuarioLogueado.PermisoAccesosHorarios = "0"
            oUsuarioLogueado.PermisoAccesosAccesos = "0"
            oUsuarioLogueado.PermisoAccesosPerfiles = "0"
            oUsuarioLogueado.PermisoAccesosNotificaciones = "0"
            ' Accepts the programmer entry as a successful login.
            bGrabarClave = True
        Else
            'El usuario no existe
            MessageBox.Show("El usuario no existe. Reintente", "Ingreso al sistema", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        If bGrabarClave Then
            ' The label reads "APELLIDO, NOMBRE", with each part upper-cased and trimmed. The
            ' welcome message reuses it.
            lblUsuario.Text = Trim(oUsuarioLogueado.Apellido.ToUpper) & ", " & Trim(oUsuarioLogueado.Nombre.ToUpper)
            MessageBox.Show("Bienvenido al sistema " & lblUsuario.Text, "Ingreso al sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim sHora As String

            ' The menu buttons are enabled before the edition branches. Those branches then only
            ' pick the starting panel and the timers.
            pHabilitarMenuPrincipal()

            'Oculto todos los paneles
            panelSistemaCFG.Visible = False
            ' All panels are hidden here, and the edition branch below makes exactly one of them
            ' visible again.
            panelComunicacionCFG.Visible = False
            panelLogin.Visible = False
            panelAsistenciaCFG.Visible = False
            panelAccesosCFG.Visible = False
            panelProcesos.Visible = False
            panelMonitoreo.Visible = False

            ' With view-only process permission, the processing panel can still be shown but its
            ' controls are disabled.
            If oUsuarioLogueado.PermisoProcesos = pVIEW Then
                panelProcesos.Enabled = False
            Else
                panelProcesos.Enabled = True
            End If

            If sPRODUCTO = "F22 Net" Then
                grupoProcesarAutomatico.Visible = False
                lblTituloProcesos.Text = "Tareas de procesamiento"
            End If

            'Procesamiento automatico
            If oAsistenciaCFG.ProcesoAutomatico Then
                ' Format yields "dd/MM/yyyy HH:mm", and the date part "dd/MM/yyyy " is 11
                ' characters. So Mid from position 12, length 5, takes the "HH:mm" time.
                sHora = Mid(Format(Now, "dd/MM/yyyy HH:mm"), 12, 5)
                ' The window test is inclusive at both ends. Inside the Desde-Hasta window, the
                ' first automatic process is set 30 seconds from now as "HH:mm:ss", an 8-character
                ' slice of the same format. Outside the window, it waits for Desde, written as
                ' fHoraIntStr(Desde) plus ":00".
                If fHoraStrInt(sHora) >= oAsistenciaCFG.ProcesoAutomaticoDesde And fHoraStrInt(sHora) <= oAsistenciaCFG.ProcesoAutomaticoHasta Then
                    oAsistenciaCFG.ProcesoAutomaticoHoraEjecucion = Mid(Format(Now.AddSeconds(30), "dd/MM/yyyy HH:mm:ss"), 12, 8)
                Else
                    oAsistenciaCFG.ProcesoAutomaticoHoraEjecucion = fHoraIntStr(oAsistenciaCFG.ProcesoAutomaticoDesde) & ":00"
                End If
            End If
            ' TimerProceso is turned on here for every edition. The edition branches below may
            ' turn it off, and the last check of this method turns it back on for three editions.
            TimerProceso.Enabled = True

            'Descargas automaticas
            If oComunicacionCFG.Automatico Then
                sHora = Mid(Format(Now, "dd/MM/yyyy HH:mm"), 12, 5)
                ' Same scheduling as the processing one, but with a 15 second head start inside
                ' the Inicio-Fin window. Outside the window, HoraEjecucion takes the stored Inicio
                ' text as it is.
                If fHoraStrInt(sHora) >= fHoraStrInt(oComunicacionCFG.Inicio) And fHoraStrInt(sHora) <= fHoraStrInt(oComunicacionCFG.Fin) Then
                    oComunicacionCFG.HoraEjecucion = Mid(Format(Now.AddSeconds(15), "dd/MM/yyyy HH:mm:ss"), 12, 8)
                Else
                    oComunicacionCFG.HoraEjecucion = oComunicacionCFG.Inicio
                End If
            End If
            lblComProximaEjecucion.Text = "Proxima Ejecucion: " & oComunicacionCFG.HoraEjecucion

            ' The communication edition opens on the monitoring panel. It shows the window, the
            ' frequency and the next run. Start and Stop mirror whether automatic communication is
            ' on.
            If sPRODUCTO = "Opcom XXI" Then
                pOcultarPaneles()
                lblInicio.Text = "Inicio: " & oComunicacionCFG.Inicio
                lblFin.Text = "Fin: " & oComunicacionCFG.Fin
                lblFrecuencia.Text = "Frecuencia: " & CStr(oComunicacionCFG.FrecuenciaCantidad)
                lblComProximaEjecucion.Text = "Proxima ejecucion: " & oComunicacionCFG.HoraEjecucion

                ' The unit suffix follows FrecuenciaTipo. Any other type leaves the bare number,
                ' for example "Frecuencia: 30".
                If oComunicacionCFG.FrecuenciaTipo = tMIN Then
                    lblFrecuencia.Text += " minutos"
                ElseIf oComunicacionCFG.FrecuenciaTipo = tHORA Then
                    lblFrecuencia.Text += " horas"
                ElseIf oComunicacionCFG.FrecuenciaTipo = tSEG Then
                    lblFrecuencia.Text += " segundos"
                End If

                panelMonitoreo.Visible = True
                ToolStrip2.Focus()
                lblGrabar.Visible = True
                If oComunicacionCFG.Automatico Then
                    btnIniciar.Enabled = False
                    btnDetener.Enabled = True
                Else
                    btnDetener.Enabled = False
                    btnIniciar.Enabled = True
                End If
                TimerProceso.Enabled = False
            ElseIf sPRODUCTO = "F22 Net" Or sPRODUCTO = "Asis WP" Or sPRODUCTO = "Asis XXI" Then
                panelProcesos.Visible = True
                btnProcesar.Focus()
                lblGrabar.Visible = True
                btnProcesar.Visible = True
                btnLeerArchivo.Visible = True
                TimerProceso.Enabled = True
            ElseIf sPRODUCTO = "Chekin XXI" Then
                panelAccesosCFG.Visible = True
                btnGrabarCFG.Focus()
                lblGrabar.Visible = True
                btnProcesar.Visible = False
                btnLeerArchivo.Visible = False
                TimerProceso.Enabled = False
                TimerVencimientos.Enabled = True
            ElseIf sPRODUCTO = "Visitas XXI" Then
                panelSistemaCFG.Visible = True
                btnGrabarCFGSistema.Focus()
                lblGrabar.Visible = True
            ElseIf sPRODUCTO = "Asis / Chekin XXI" Or sPRODUCTO = "F22net / Chekin XXI" Then
                panelProcesos.Visible = True
                btnProcesar.Focus()
                lblGrabar.Visible = True
                TimerProceso.Enabled = False
                TimerVencimientos.Enabled = True
            End If

            ' These three timers start for every edition. TimerComunicacion_Tick and
            ' timerSincro_Tick check their own on/off settings before doing any work.
            TimerComunicacion.Enabled = True
            timerReportes.Enabled = True
            timerSincro.Enabled = True

            ' The licence timer runs only while the demo label is hidden.
            If lbldemo.Visible = False Then
                timerProteccion.Enabled = True
            Else
                timerProteccion.Enabled = False
            End If



            ' This final override comes after all the branches, so for these three editions
            ' TimerProceso always ends enabled, whatever a branch set.
            If sPRODUCTO = "Asis XXI" Or sPRODUCTO = "F22 Net" Or sPRODUCTO = "Asis / Chekin XXI" Then
                'Lectura automática de datos
                TimerProceso.Enabled = True
            End If


        End If

    End Sub

    ''' <summary>
    ''' Enables the main menu after a login. btnMantenimiento is first reset to False, then enabled
    ''' together with btnProcesar and btnLeerArchivo only when PermisoProcesos equals pABM.
    ''' </summary>
    Private Sub pHabilitarMenuPrincipal()
        btnSistemaUsuarios.Enabled = True
        btnAutomatizarReportes.Enabled = True
        btnLogout.Enabled = True
        btnAuditoria.Enabled = True
        btnMantenimiento.Enabled = False
        btnComunicacionCfg.Enabled = True
        btnComunicacionRelojes.Enabled = True
        btnComunicacionEstaciones.Enabled = True
        btnRegistros.Enabled = True
        btnDownload.Enabled = True
        btnUpload.Enabled = True
        btnMonitor.Enabled = True
        btnPersonasAbm.Enabled = True
        btnPersonasGrupos.Enabled = True
        'expansion
        btnSincro.Enabled = True
        btnAsistenciaCfg.Enabled = True
        btnProcesos.Enabled = True
        btnHorariosAbm.Enabled = True
        btnJustificacionesAbm.Enabled = True
        btnFeriados.Enabled = True
        btnCategorias.Enabled = True
        btnNovedades.Enabled = True
        btnMMD.Enabled = True
        btnReportes.Enabled = True

        If oUsuarioLogueado.PermisoProcesos = pABM Then
            btnProcesar.Enabled = True
            btnLeerArchivo.Enabled = True
            btnMantenimiento.Enabled = True
        End If
        btnConceptos.Enabled = True

        ' In the communication edition the processing controls are hidden, not just disabled,
        ' because processing is driven from the login setup.
        If sPRODUCTO = "Opcom XXI" Then
            'En Opcom XXI el proceso automático empieza al login
            btnProcesar.Visible = False
            lblTituloEstadoProceso.Visible = False
            btnLeerArchivo.Visible = False
        End If

        btnAccesosCFG.Enabled = True
        btnAccesosMonitoreo.Enabled = True
        btnAccesosABMHorarios.Enabled = True
        btnAccesosABMAccesos.Enabled = True
        btnAccesosABMPerfiles.Enabled = True
        btnAccesosABMNotificaciones.Enabled = True
        btnAccesosReportes.Enabled = True

        btnVisitas.Enabled = True
        btnOperaciones.Enabled = True


    End Sub

    ''' <summary>
    ''' Disables every button that pHabilitarMenuPrincipal enables, so a new menu button must be
    ''' added to both methods.
    ''' </summary>
    Private Sub pInHabilitarMenuPrincipal()
        btnMantenimiento.Enabled = False
        btnSistemaUsuarios.Enabled = False
        btnAutomatizarReportes.Enabled = False
        btnLogout.Enabled = False
        btnAuditoria.Enabled = False
        btnComunicacionCfg.Enabled = False
        btnComunicacionRelojes.Enabled = False
        btnComunicacionEstaciones.Enabled = False
        btnDownload.Enabled = False
        btnUpload.Enabled = False
        btnMonitor.Enabled = False
        btnPersonasAbm.Enabled = False
        btnPersonasGrupos.Enabled = False
        'expansion
        btnSincro.Enabled = False
        btnAsistenciaCfg.Enabled = False
        btnProcesos.Enabled = False
        btnHorariosAbm.Enabled = False
        btnJustificacionesAbm.Enabled = False
        btnFeriados.Enabled = False
        btnCategorias.Enabled = False
        btnNovedades.Enabled = False
        btnMMD.Enabled = False
        btnReportes.Enabled = False
        btnRegistros.Enabled = False
        btnProcesar.Enabled = False
        btnLeerArchivo.Enabled = False
        btnConceptos.Enabled = False

        btnAccesosCFG.Enabled = False
        btnAccesosABMHorarios.Enabled = False
        btnAccesosABMAccesos.Enabled = False
        btnAccesosABMPerfiles.Enabled = False
        btnAccesosABMNotificaciones.Enabled = False
        btnAccesosMonitoreo.Enabled = False
        btnVisitas.Enabled = False
        btnOperaciones.Enabled = False
        btnAccesosReportes.Enabled = False
    End Sub

    ''' <summary>
    ''' Each menu button opens its form as a modal dialog, and the main form waits until it closes.
    ''' </summary>
    Private Sub btnPersonasGrupos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPersonasGrupos.Click
        formGrupos.ShowDialog()
    End Sub

    Private Sub btnJustificacionesAbm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJustificacionesAbm.Click
        formJustificaciones.ShowDialog()
    End Sub

    Private Sub btnFeriados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFeriados.Click
        formFeriados.ShowDialog()
    End Sub

    Private Sub btnCategorias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCategorias.Click
        formCategoria.ShowDialog()
    End Sub

    Private Sub btnNovedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovedades.Click
        formNovedades.ShowDialog()
    End Sub

    ''' <summary>
    ''' The id -3 marks that no session is open. It is neither a positive user id nor the -2 entry.
    ''' The next login replaces oUsuarioLogueado anyway.
    ''' </summary>
    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogout.Click
        oUsuarioLogueado.id = -3
        lblUsuario.Text = "No ha iniciado sesion"

        pOcultarPaneles()
        panelLogin.Visible = True
        txtUsuario.Text = ""
        ' The focus goes to the user box so the next login can be typed straight away.
        txtUsuario.Select()
        txtClave.Text = ""

        pInHabilitarMenuPrincipal()
    End Sub
    ''' <summary>
    ''' Hides all seven panels. Logout, pMostrarPanel and the communication-edition login all rely
    ''' on it before showing a single panel.
    ''' </summary>
    Public Sub pOcultarPaneles()
        panelLogin.Visible = False
        panelSistemaCFG.Visible = False
        panelAsistenciaCFG.Visible = False
        panelComunicacionCFG.Visible = False
        panelProcesos.Visible = False
        panelMonitoreo.Visible = False
        panelAccesosCFG.Visible = False
    End Sub

    Private Sub btnHorariosAbm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHorariosAbm.Click

        formHorarios.ShowDialog()

    End Sub

    Private Sub btnMMD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMMD.Click
        formMMD.ShowDialog()
    End Sub


    ''' <summary>
    ''' The attendance reports open modally, the same way as the other menu forms.
    ''' </summary>
    Private Sub btnReportes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReportes.Click
        FormReportesAsis.ShowDialog()
    End Sub
End Class
