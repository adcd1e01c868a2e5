Imports System.IO

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Menu"

    ''' <summary>Shows one panel in place of the others; a permission of 1 leaves it read only.</summary>
    Private Sub pMostrarPanel(ByVal oPanel As Panel, ByVal iPermiso As Integer)
        pOcultarPaneles()
        oPanel.Visible = True
        ' The panel is read only exactly when the permission equals pVIEW. Any other value, pABM
        ' included, leaves it editable. The user's permission values are converted to Integer when
        ' they are passed in.
        oPanel.Enabled = iPermiso <> pVIEW
        lblGrabar.Visible = True
    End Sub

    Private Sub btnSistemaCfg_Click(sender As Object, e As EventArgs) Handles btnSistemaCfg.Click
        ' Each configuration button passes the matching permission of the logged-in user.
        pMostrarPanel(panelSistemaCFG, oUsuarioLogueado.PermisoSistemaCfg)
    End Sub

    Private Sub btnComunicacionCfg_Click(sender As Object, e As EventArgs) Handles btnComunicacionCfg.Click
        pMostrarPanel(panelComunicacionCFG, oUsuarioLogueado.PermisoComunicacionCfg)
    End Sub

    Private Sub btnAccesosCFG_Click(sender As Object, e As EventArgs) Handles btnAccesosCFG.Click
        pMostrarPanel(panelAccesosCFG, oUsuarioLogueado.PermisoAccesosCFG)
    End Sub

    Private Sub btnMonitor_Click(sender As Object, e As EventArgs) Handles btnMonitor.Click
        ' The monitoring panel always receives pABM, so it is never read only.
        pMostrarPanel(panelMonitoreo, pABM)
    End Sub

    Private Sub btnSistemaUsuarios_Click(sender As Object, e As EventArgs) Handles btnSistemaUsuarios.Click
        ' These buttons open their forms modally.
        formUsuarios.ShowDialog()
    End Sub

    Private Sub btnComunicacionRelojes_Click(sender As Object, e As EventArgs) Handles btnComunicacionRelojes.Click
        frmRegistradores.ShowDialog()
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        FormDownload.ShowDialog()
    End Sub

    ''' <summary>The people's data and fingerprints go up to the clocks from the people screen.</summary>
    Private Sub btnPersonasAbm_Click(sender As Object, e As EventArgs) Handles btnPersonasAbm.Click, btnUpload.Click
        formPersonas.ShowDialog()
    End Sub

    Private Sub btnSincro_Click(sender As Object, e As EventArgs) Handles btnSincro.Click
        formPersonasSincronizacion.ShowDialog()
    End Sub

    Private Sub btnAccesosABMHorarios_Click(sender As Object, e As EventArgs) Handles btnAccesosABMHorarios.Click
        FormAccesosHorarios.ShowDialog()
    End Sub

    Private Sub btnAccesosABMAccesos_Click(sender As Object, e As EventArgs) Handles btnAccesosABMAccesos.Click
        FormAccesosAccesos.ShowDialog()
    End Sub

    Private Sub btnAccesosABMPerfiles_Click(sender As Object, e As EventArgs) Handles btnAccesosABMPerfiles.Click
        FormAccesosPerfiles.ShowDialog()
    End Sub

    Private Sub btnAccesosABMNotificaciones_Click(sender As Object, e As EventArgs) Handles btnAccesosABMNotificaciones.Click
        FormAccesosNotificaciones.ShowDialog()
    End Sub

    Private Sub btnAccesosMonitoreo_Click(sender As Object, e As EventArgs) Handles btnAccesosMonitoreo.Click
        FormAccesosMonitorEventos.ShowDialog()
    End Sub

    Private Sub btnVisitas_Click(sender As Object, e As EventArgs) Handles btnVisitas.Click
        FormAccesosGestionVisitas.ShowDialog()
    End Sub

    Private Sub btnOperaciones_Click(sender As Object, e As EventArgs) Handles btnOperaciones.Click
        FormAccesosOperaciones.ShowDialog()
    End Sub

    Private Sub btnAutomatizarReportes_Click(sender As Object, e As EventArgs) Handles btnAutomatizarReportes.Click
        FormEnvioReportes.ShowDialog()
    End Sub

    Private Sub btnAccesosReportes_Click(sender As Object, e As EventArgs) Handles btnAccesosReportes.Click
        FormAccesosReportes.ShowDialog()
    End Sub

#End Region

#Region "Paneles de configuracion"

    Private Sub bntComunicacionGrabar_Click(sender As Object, e As EventArgs) Handles bntComunicacionGrabar.Click
        ' Saving the communication panel is left to pGrabarComunicacionCFG.
        pGrabarComunicacionCFG(True, True)
    End Sub

    Private Sub btnGrabarCFG_Click(sender As Object, e As EventArgs) Handles btnGrabarCFG.Click
        pGrabarAccesosCFG(True, True)
    End Sub

    ''' <summary>
    ''' Any edit in the system panel only raises oSistemaCFG.CambioCFG. Nothing is saved here, and
    ''' the flag is what marks these settings as modified.
    ''' </summary>
    Private Sub txtSistemaCFG_TextChanged(sender As Object, e As EventArgs) Handles txtEmpresa.TextChanged, txtCUIT.TextChanged, txtBDAtt.TextChanged,
            txtServidorBD.TextChanged, txtBD.TextChanged, txtUsuarioBD.TextChanged, txtClaveBD.TextChanged, chkMantenerBD.CheckedChanged, chkWebCam.CheckedChanged,
            rbAccess.CheckedChanged, rbMSSQL.CheckedChanged, rbPG.CheckedChanged, txtSMTPServidor.TextChanged, txtSMTPPuerto.TextChanged,
            txtSMTPUsuario.TextChanged, txtSMTPClave.TextChanged
        oSistemaCFG.CambioCFG = True
    End Sub

    Private Sub txtComunicacionCFG_TextChanged(sender As Object, e As EventArgs) Handles txtFin.TextChanged, txtFrecuenciaCantidad.TextChanged,
            cbFrecuenciaTipo.SelectedIndexChanged, optIniciarAutomatico.CheckedChanged, optBorrarRegistracionees.CheckedChanged,
            optActualizarFechaHora.CheckedChanged, chkModoAgente.CheckedChanged, chkCerrar.CheckedChanged, cbEstaciones.SelectedIndexChanged,
            txtArchivo.TextChanged, cbFormato.SelectedIndexChanged, cbFormatoSalida.SelectedIndexChanged, chkFTP.CheckedChanged,
            txtServerFTP.TextChanged, txtPuertoFTP.TextChanged, txtUsuarioFTP.TextChanged, txtClaveFTP.TextChanged, txtMySQLServidor.TextChanged,
            txtMySQLBase.TextChanged, txtMySQLUsuario.TextChanged, txtMySQLClave.TextChanged
        ' Same change flag for the communication settings. Only the controls listed in Handles
        ' raise it.
        oComunicacionCFG.Cambio = True
    End Sub

    Private Sub txtAsistenciaCFG_TextChanged(sender As Object, e As EventArgs) Handles txtHorasFijas.TextChanged, chkEventosZK.CheckedChanged
        ' Change flag for the attendance settings.
        oAsistenciaCFG.Cambio = True
    End Sub

    Private Sub txtAccesosCFG_TextChanged(sender As Object, e As EventArgs) Handles txtTimeOut.TextChanged, txtReintentos.TextChanged,
            chkDuplicadas.CheckedChanged, chkFechaHora.CheckedChanged, txtDiferenciaHora.TextChanged, chkEnvioMail.CheckedChanged,
            chkEnvioSC.CheckedChanged, chkEnvioFH.CheckedChanged, chkEnvioRE.CheckedChanged, txtCantidadETSC.TextChanged,
            txtCantidadETFH.TextChanged, txtCantidadETRE.TextChanged, txtRemitente.TextChanged, txtDestinatario.TextChanged,
            txtAccDigitosLegajo.TextChanged
        ' Change flag for the access-control settings.
        oAccesosCFG.Cambio = True
    End Sub

    Private Sub txtHora_LostFocus(sender As Object, e As EventArgs) Handles txtInicio.LostFocus, txtNocturnasDesde.LostFocus,
            txtNocturnasHasta.LostFocus, txtSabadoInglesInicio.LostFocus, txtHorasFijas.LostFocus
        ' One handler serves five time boxes. The sender is cast with DirectCast, so only TextBox
        ' controls may be wired to it. fMascaraHora rewrites whatever was typed.
        Dim txtHora As TextBox = DirectCast(sender, TextBox)
        txtHora.Text = fMascaraHora(txtHora.Text)
    End Sub

    ''' <summary>The search extension is a number of minutes.</summary>
    Private Sub txtBusqueda_LostFocus(sender As Object, e As EventArgs) Handles txtBusqueda.LostFocus
        ' Val keeps only the leading number, so "15 min" becomes 15 and "abc" becomes 0, and the
        ' result is written back as text.
        txtBusqueda.Text = Val(txtBusqueda.Text)
    End Sub

    Private Sub btnBuscarBDAtt_Click(sender As Object, e As EventArgs) Handles btnBuscarBDAtt.Click
        Dim fd As New OpenFileDialog
        fd.Filter = "Archivos base de datos Access (*.mdb)|*.mdb| Todos los archivos (*.*)|*.*"
        fd.FileName = txtBDAtt.Text
        ' The path changes only when the dialog ends with OK. Cancelling keeps the previous text.
        If fd.ShowDialog = DialogResult.OK Then txtBDAtt.Text = fd.FileName
    End Sub

    Private Sub btnBuscarFotos_Click(sender As Object, e As EventArgs) Handles btnBuscarFotos.Click
        Dim fd As New FolderBrowserDialog
        fd.SelectedPath = txtFotos.Text
        If fd.ShowDialog = DialogResult.OK Then txtFotos.Text = fd.SelectedPath
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim fd As New SaveFileDialog
        fd.Filter = "Archivos de texto (*.txt)|*.txt| Todos los archivos (*.*)|*.*"
        fd.FileName = txtArchivoSSJJ.Text
        ' This text box is not among the attendance fields wired to a change handler, so the
        ' change flag is raised here by hand.
        If fd.ShowDialog = DialogResult.OK Then
            txtArchivoSSJJ.Text = fd.FileName
            oAsistenciaCFG.Cambio = True
        End If
    End Sub

#End Region

#Region "Base de datos"

    ''' <summary>Opens the program's connection on the database of the panel's fields.</summary>
    Private Sub btnConectarBD_Click(sender As Object, e As EventArgs) Handles btnConectarBD.Click
        Try
            ' The connection is closed first because an OleDbConnection's ConnectionString cannot
            ' be changed while it is open.
            If oCNX.State = ConnectionState.Open Then oCNX.Close()
            ' The radio buttons pick the provider. If none is checked, the previous
            ' ConnectionString is opened again.
            If rbAccess.Checked Then
                ' For Access, the file comes from txtDirBaseDatos.
                oCNX.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDirBaseDatos.Text & ";"
            ElseIf rbMSSQL.Checked Then
                oCNX.ConnectionString = "Provider=SQLOLEDB;Server=" & txtServidorBD.Text & ";Database=" & txtBD.Text & ";Uid=" & txtUsuarioBD.Text & ";Pwd=" & txtClaveBD.Text & ";"
            ElseIf rbPG.Checked Then
                oCNX.ConnectionString = "Provider=PostgreSQL OLE DB Provider;Data Source=" & txtServidorBD.Text & ";location=" & txtBD.Text & ";User ID=" & txtUsuarioBD.Text & ";password=" & txtClaveBD.Text & ";"
            End If
            ' If Open fails, the error text goes to the message box and the connection is left
            ' closed.
            oCNX.Open()
            MessageBox.Show("Conexion exitosa con la base de datos.", "Conexion a la base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("No se pudo conectar a la base de datos. Error: " & ex.Message, "Conexion a la base de datos", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Adds the tables and columns that the database lacks (fControlBD).</summary>
    Private Sub btnRevisarBaseDatos_Click(sender As Object, e As EventArgs) Handles btnRevisarBaseDatos.Click
        ' The wait cursor is shown only while fControlBD checks and updates the schema through
        ' oCNX.
        Cursor = Cursors.WaitCursor
        fControlBD(oCNX)
        Cursor = Cursors.Default
        MessageBox.Show("Revision de la base de datos finalizada.", "Revisar base", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Compacts and repairs the Access database as the start does: a copy in basebk.mdb is
    ''' compacted back into the database's file.
    ''' </summary>
    Private Sub btnRepararBD_Click(sender As Object, e As EventArgs) Handles btnRepararBD.Click
        ' Repair runs only when tipoBD is exactly "Access". Other databases get a notice and
        ' nothing changes.
        If oSistemaCFG.tipoBD <> "Access" Then
            MessageBox.Show("La reparacion se aplica a bases de datos Access.", "Reparar base", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            ' The connection is closed so the database file is free to copy and delete.
            If oCNX.State = ConnectionState.Open Then oCNX.Close()
            ' basebk.mdb in the program folder is overwritten each time. It is both the source of
            ' the compaction and the backup named in the error message.
            File.Copy(oSistemaCFG.DirBaseDatos, My.Application.Info.DirectoryPath & "\basebk.mdb", True)
            ' The original is deleted because CompactDatabase writes to a destination that must
            ' not already exist.
            File.Delete(oSistemaCFG.DirBaseDatos)
            ' Compacts the copy into a new file at the configured path. The destination string
            ' also sets the Jet engine type of the new file.
            Call New JRO.JetEngine().CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\basebk.mdb", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oSistemaCFG.DirBaseDatos & ";Jet OLEDB:Engine Type=5")
            oCNX.Open()
            MessageBox.Show("Reparacion de la base de datos exitosa.", "Reparar base", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al reparar la base de datos: " & ex.Message & ". La copia esta en basebk.mdb.", "Reparar base", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Tries the database of the fields beside the button and tells the outcome.</summary>
    Private Sub btnCnxMysql_Click(sender As Object, e As EventArgs) Handles btnCnxMysql.Click
        ' The builder assembles the MySQL connection string from the four text boxes.
        Dim cadena As New MySqlConnector.MySqlConnectionStringBuilder
        cadena.Server = txtMySQLServidor.Text
        cadena.Database = txtMySQLBase.Text
        cadena.UserID = txtMySQLUsuario.Text
        cadena.Password = txtMySQLClave.Text
        Try
            ' The connection is opened only as a test and is disposed at the end of the Using
            ' block. Any failure shows its error with the server and database names.
            Using cnx As New MySqlConnector.MySqlConnection(cadena.ConnectionString)
                cnx.Open()
            End Using
            MessageBox.Show("Conexion exitosa con " & txtMySQLServidor.Text & "/" & txtMySQLBase.Text & ".", "Prueba de conexion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("No se pudo conectar con " & txtMySQLServidor.Text & "/" & txtMySQLBase.Text & ". Error: " & ex.Message, "Prueba de conexion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Comunicacion y procesos automaticos"

    ''' <summary>Starts the communication cycle and runs its first reading now.</summary>
    Private Sub btnIniciar_Click(sender As Object, e As EventArgs) Handles btnIniciar.Click
        oComunicacionCFG.Automatico = True
        ' Setting the next run to the current time makes the time check in TimerComunicacion_Tick
        ' pass for the direct call just below.
        oComunicacionCFG.HoraEjecucion = Format(Now, "HH:mm:ss")
        btnIniciar.Enabled = False
        btnDetener.Enabled = True
        TimerComunicacion.Enabled = True
        TimerComunicacion_Tick(sender, e)
    End Sub

    Private Sub btnDetener_Click(sender As Object, e As EventArgs) Handles btnDetener.Click
        ' Stopping only clears Automatico. The timer keeps ticking, but each tick returns at its
        ' first check.
        oComunicacionCFG.Automatico = False
        btnDetener.Enabled = False
        btnIniciar.Enabled = True
        lblComProximaEjecucion.Text = "Proxima ejecucion: detenida"
    End Sub

    ''' <summary>
    ''' The communication cycle: while it is on and no reading runs, at the time set for it and
    ''' inside the Inicio-Fin window it reads the station's clocks of each model, then sets the
    ''' next time from the frequency. With "Salir al terminar" the program closes after reading.
    ''' </summary>
    Private Sub TimerComunicacion_Tick(sender As Object, e As EventArgs) Handles TimerComunicacion.Tick
        ' iHora is the current "HH:mm" on the same fHoraStrInt scale as Inicio and Fin.
        Dim iHora As Integer = fHoraStrInt(Format(Now, "HH:mm"))
        ' Nothing runs while communication is off or while a reading is already in progress.
        If Not oComunicacionCFG.Automatico Or oComunicacionCFG.ComunicacionEnEjecucion Then Exit Sub
        ' Times in "HH:mm:ss" form have a fixed width, so text order follows clock order within
        ' the day. For example, "09:05:00" sorts before "10:00:00".
        If Format(Now, "HH:mm:ss") < oComunicacionCFG.HoraEjecucion Then Exit Sub

        ' The window test is inclusive. Outside the window nothing is read, but the next run is
        ' still recomputed below.
        If iHora >= fHoraStrInt(oComunicacionCFG.Inicio) And iHora <= fHoraStrInt(oComunicacionCFG.Fin) Then
            lblComComienzo.Text = "Comienzo: " & Now
            ' The station's clocks are read by three readers, one after another, each for its
            ' clock model.
            pLeerRelojes(oComunicacionCFG.Estacion)
            pLeerRelojesSBXPC(oComunicacionCFG.Estacion)
            pLeerRelojesFP_CLOCKC(oComunicacionCFG.Estacion)
            lblComFin.Text = "Fin: " & Now
            ' When the program closes after reading, the method exits before computing the next
            ' run.
            If oComunicacionCFG.CerrarAutomatico Then
                Me.Close()
                Exit Sub
            End If
        End If
        ' The "C" argument asks fCalcularProximaEjecucion for the communication schedule.
        ' TimerProceso_Tick passes "A" for processing.
        oComunicacionCFG.HoraEjecucion = fCalcularProximaEjecucion(oAsistenciaCFG, oComunicacionCFG, "C")
        lblComProximaEjecucion.Text = "Proxima ejecucion: " & oComunicacionCFG.HoraEjecucion
    End Sub

    ''' <summary>
    ''' The automatic processing: when it is on, at the time set for it and inside its
    ''' Desde-Hasta window, it reads the clocks if the settings ask so and processes, then sets
    ''' the next time from its frequency.
    ''' </summary>
    Private Sub TimerProceso_Tick(sender As Object, e As EventArgs) Handles TimerProceso.Tick
        Dim iHora As Integer = fHoraStrInt(Format(Now, "HH:mm"))
        ' The automatic processing is skipped while it is off or while a processing run is marked
        ' as in progress.
        If Not oAsistenciaCFG.ProcesoAutomatico Or oAsistenciaCFG.ProcesoEnEjecucion Then Exit Sub
        If Format(Now, "HH:mm:ss") < oAsistenciaCFG.ProcesoAutomaticoHoraEjecucion Then Exit Sub

        ' Desde and Hasta are stored already on the fHoraStrInt scale, so they are compared
        ' directly with iHora.
        If iHora >= oAsistenciaCFG.ProcesoAutomaticoDesde And iHora <= oAsistenciaCFG.ProcesoAutomaticoHasta Then
            ' Only pLeerRelojes runs here, and only when LeerRelojAlProcesar equals tSI. The other
            ' two clock readers are not called.
            If oAsistenciaCFG.LeerRelojAlProcesar = tSI Then pLeerRelojes(oComunicacionCFG.Estacion)
            pProcesar()
        End If
        oAsistenciaCFG.ProcesoAutomaticoHoraEjecucion = fCalcularProximaEjecucion(oAsistenciaCFG, oComunicacionCFG, "A")
    End Sub

    ''' <summary>Clears the mark of a processing that did not end, so processing can run again.</summary>
    Private Sub lblRestablecerProceso_Click(sender As Object, e As EventArgs) Handles lblRestablecerProceso.Click
        Try
            ' The in-progress mark is cleared in cfgAsistencia first and then in memory, so both
            ' agree.
            pActualizarCFG("update cfgAsistencia set asis_proceso_en_ejecucion = ?", tNO)
            oAsistenciaCFG.ProcesoEnEjecucion = False
            MessageBox.Show("Se restablecio el estado del proceso.", "Restablecer estado del proceso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Restablecer estado del proceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub TimerVencimientos_Tick(sender As Object, e As EventArgs) Handles TimerVencimientos.Tick
        ' Each tick runs the expiry check on oCNX.
        pControlVencimientos(oCNX, False, True)
    End Sub

    ''' <summary>The next automatic people sync: the last one plus the frequency.</summary>
    Private Function fProximaSincro() As Date
        ' sUltimaSincroFecha is "yyyyMMdd" text. Characters 1-4 give the year, 5-6 the month and
        ' 7-8 the day. iUltimaSincroHora is then added as minutes, so 90 means 01:30.
        Dim dUltima As Date = DateSerial(Mid(oCfgSincro.sUltimaSincroFecha, 1, 4), Mid(oCfgSincro.sUltimaSincroFecha, 5, 2), Mid(oCfgSincro.sUltimaSincroFecha, 7, 2)).AddMinutes(oCfgSincro.iUltimaSincroHora)
        ' For example, with tHORA and frecuenciaCantidad 2, the next sync is due two hours after
        ' the last one. Any other frequency type returns the last sync itself, so the sync is due
        ' as soon as the window allows.
        Select Case oCfgSincro.frecuenciaTipo
            Case tMIN
                Return dUltima.AddMinutes(oCfgSincro.frecuenciaCantidad)
            Case tHORA
                Return dUltima.AddHours(oCfgSincro.frecuenciaCantidad)
            Case tDIA
                Return dUltima.AddDays(oCfgSincro.frecuenciaCantidad)
        End Select
        Return dUltima
    End Function

    ''' <summary>
    ''' The automatic people sync: when it is on and its time has come, inside its Desde-Hasta
    ''' window, it syncs the people from the file; the labels show the last and the next sync.
    ''' </summary>
    Private Sub timerSincro_Tick(sender As Object, e As EventArgs) Handles timerSincro.Tick
        Dim iHora As Integer = fHoraStrInt(Format(Now, "HH:mm"))
        If oCfgSincro.sAutomaticoActivo <> tSI Then Exit Sub
        ' A sync needs both its due time and the current time inside the inclusive iDesde-iHasta
        ' window.
        If Now >= fProximaSincro() And iHora >= oCfgSincro.iDesde And iHora <= oCfgSincro.iHasta Then
            ' The timer is stopped while pSincronizarPersonas runs, so no further tick can start a
            ' second sync.
            timerSincro.Enabled = False
            pSincronizarPersonas()
            timerSincro.Enabled = True
        End If
        ' When automatic sync is active, the labels are refreshed on every tick, whether or not a
        ' sync ran.
        lblSincroUltimaFecha.Text = "Ultima sincronizacion: " & fFechaIntStr(oCfgSincro.sUltimaSincroFecha) & " " & fHoraIntStr(oCfgSincro.iUltimaSincroHora)
        lblSincroProxima.Text = "Proxima sincronizacion: " & fProximaSincro()
    End Sub

    ''' <summary>
    ''' The licence stays in force while the program runs: an edition other than the
    ''' communication one closes once its licence file is gone or has expired.
    ''' </summary>
    Private Sub timerProteccion_Tick(sender As Object, e As EventArgs) Handles timerProteccion.Tick
        ' The communication edition skips the licence check entirely.
        If sPRODUCTO = pOpcom Then Exit Sub
        ' The program closes if fControlLlaveDigital returns False. Through OrElse, the date is
        ' then not checked. It also closes when oRockey.Fecha, as "yyyyMMdd" text, falls on or
        ' before today. A Fecha that is not above "0" counts as having no expiry.
        If Not fControlLlaveDigital() OrElse (oRockey.Fecha <= Format(Now(), "yyyyMMdd") And oRockey.Fecha > "0") Then
            ' The timer is stopped before the message box, so ticks during the modal box cannot
            ' show it again.
            timerProteccion.Enabled = False
            MessageBox.Show("No hay una licencia vigente del programa " & sPRODUCTO & ". El programa se cerrara.", "Plataforma SoldaRex. Control de licencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End If
    End Sub

#End Region

End Class
