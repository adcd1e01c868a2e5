Imports AForge.Video.DirectShow

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Camera source from the AForge DirectShow library, declared WithEvents so its events can be
    ''' handled on this form; the Disposed handler below stops it when the form goes away.
    ''' </summary>
    Private WithEvents FUENTE As VideoCaptureDevice
    Private Sub frmPrincipal_Deactivate(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Releases the form's outside resources: first the capture device, then the shared database
    ''' connection oCNX. The two steps are independent, so a failure while stopping the camera does
    ''' not keep the connection open.
    ''' </summary>
    Private Sub frmPrincipal_Disposed(sender As Object, e As EventArgs)
        ' Any error here, including FUENTE being Nothing, is swallowed so the connection below
        ' still closes.
        Try
            ' SignalToStop asks the capture thread to end without waiting for it to finish.
            ' Dropping the reference afterwards lets the device object be collected.
            FUENTE.SignalToStop()
            FUENTE = Nothing
        Catch ex As Exception

        End Try


        ' The connection is closed only when it is open, so a connection that is already closed is
        ' left alone.
        If oCNX.State = ConnectionState.Open Then
            oCNX.Close()
        End If

    End Sub


    ''' <summary>
    ''' Adds a row to the communication monitor (date, clock, operation, detail). Tipo 1 is an
    ''' error and shows in red, 2 a notice in blue, 0 a normal step.
    ''' </summary>
    Public Sub pAgregarItmMonitoreo(ByVal dFecha As Date, ByVal sReloj As String, ByVal sOperacion As String, ByVal sDetalle As String, ByVal iTipo As Integer)
        ' The first column is the timestamp, with the day first, the month, a four-digit year, and
        ' a 24-hour clock with seconds.
        Dim oItem As New ListViewItem(Format(dFecha, "dd/MM/yyyy HH:mm:ss"))
        oItem.SubItems.Add(sReloj)
        oItem.SubItems.Add(sOperacion)
        oItem.SubItems.Add(sDetalle)
        ' Any iTipo other than 1 or 2, including 0, keeps the list's default colour.
        If iTipo = 1 Then oItem.ForeColor = Color.Red
        If iTipo = 2 Then oItem.ForeColor = Color.Blue
        lvComunicacion.Items.Add(oItem)
        ' EnsureVisible scrolls the newest row into view. Refresh repaints the list immediately,
        ' so each row appears as it is added even while a long operation keeps the UI thread busy.
        oItem.EnsureVisible()
        lvComunicacion.Refresh()
    End Sub

    ''' <summary>
    ''' Reads the settings tables into the settings objects: cfgGeneral (bSistema), cfgComunicacion
    ''' (bComunicacion), cfgAsistencia and the concepts (bAsistencia), cfgAccesos (bAccesos) and cfgSincroPersonas
    ''' (bSincro); with bMostrar the panels' fields show them. Each table's first row is used, and
    ''' the change flags end False, since filling the fields raises them.
    ''' </summary>
    Public Sub pLeerCFG(ByVal cnx As OleDb.OleDbConnection, ByVal bSistema As Boolean, ByVal bComunicacion As Boolean, ByVal bAsistencia As Boolean,
                        ByVal bAccesos As Boolean, ByVal bSincro As Boolean, ByVal bMostrar As Boolean)
        ' A single DataRow variable serves every section in turn and is also the loop variable for
        ' the concepts, so it holds only the row of the section being read.
        Dim fila As DataRow
        Try
            ' The connection is opened only if it is closed, and it is left open afterwards for
            ' the later sections and for pMostrarCFG's lookups.
            If cnx.State = ConnectionState.Closed Then cnx.Open()
            If bSistema Then
                ' fLeerFilaCFG returns Nothing for an empty table, and every fCampoCFG call then
                ' falls back to its default. An empty settings table therefore loads as a full set
                ' of defaults rather than failing.
                fila = fLeerFilaCFG("cfgGeneral", cnx)
                oSistemaCFG.Empresa = fCampoCFG(fila, "empresa", "")
                oSistemaCFG.CUIT = fCampoCFG(fila, "cuit", "")
                oSistemaCFG.Agrupacion1 = fCampoCFG(fila, "agrupacion1", "")
                oSistemaCFG.Agrupacion2 = fCampoCFG(fila, "agrupacion2", "")
                oSistemaCFG.Agrupacion3 = fCampoCFG(fila, "agrupacion3", "")
                ' With no diasDepuracion value, the purge period is 30 days.
                oSistemaCFG.depurarDias = fCampoCFG(fila, "diasDepuracion", 30)
                oSistemaCFG.depurarLogs = fCampoCFG(fila, "depurarLogs", False)
                oSistemaCFG.SincronizarAtt = fCampoCFG(fila, "SincronizarAtt", False)
                oSistemaCFG.DirbaseDatosAtt = fCampoCFG(fila, "DirBDAtt", "")
            End If
            If bComunicacion Then
                fila = fLeerFilaCFG("cfgComunicacion", cnx)
                ' The start and end are kept as text, so the defaults cover the whole day from
                ' 00:00 to 23:59.
                oComunicacionCFG.Inicio = fCampoCFG(fila, "com_inicio", "00:00")
                oComunicacionCFG.Fin = fCampoCFG(fila, "com_fin", "23:59")
                ' The communication frequency type is held as a code. pMostrarCFG turns it into
                ' text with fMsgFrecuenciaTipo, and the save turns the combo text back into a code
                ' with fTipoFrecuenciaTipo.
                oComunicacionCFG.FrecuenciaTipo = fCampoCFG(fila, "com_frecuencia_tipo", tMIN)
                oComunicacionCFG.FrecuenciaCantidad = fCampoCFG(fila, "com_frecuencia_cantidad", 0)
                ' These flags are stored as tSI/tNO text. Comparing the value with tSI turns it
                ' into a Boolean, so any other stored value, and a missing value (whose default is
                ' tNO), both give False.
                oComunicacionCFG.Automatico = fCampoCFG(fila, "com_automatico", tNO) = tSI
                oComunicacionCFG.Borrar = fCampoCFG(fila, "com_borrar", tNO) = tSI
                oComunicacionCFG.ActualizarFechaHora = fCampoCFG(fila, "com_actualizar_fecha_hora", tNO) = tSI
                oComunicacionCFG.ArchivoLectura = fCampoCFG(fila, "com_archivo_lectura", "")
                oComunicacionCFG.FormatoArchivoLectura = fCampoCFG(fila, "com_formato_archivo_lectura", frmCRONOS)
                oComunicacionCFG.MinutosDuplicado = fCampoCFG(fila, "com_minutos_duplicado", 0)
                oComunicacionCFG.Estacion = fCampoCFG(fila, "com_estacion", 0)
                oComunicacionCFG.ComunicacionEnEjecucion = fCampoCFG(fila, "com_comunicacion_en_ejecucion", False)
                oComunicacionCFG.EnvioFTP = fCampoCFG(fila, "com_ftp", tNO)
                oComunicacionCFG.ServerFTP = fCampoCFG(fila, "com_ftp_server", "")
                ' With no stored port, the FTP port is 21, the standard FTP control port.
                oComunicacionCFG.PuertoFTP = fCampoCFG(fila, "com_ftp_puerto", 21)
                oComunicacionCFG.UsuarioFTP = fCampoCFG(fila, "com_ftp_usuario", "")
                oComunicacionCFG.ClaveFTP = fCampoCFG(fila, "com_ftp_clave", "")
                oComunicacionCFG.FormatoSalida = fCampoCFG(fila, "com_formato_salida", frmCRONOS)
            End If
            If bAsistencia Then
                fila = fLeerFilaCFG("cfgAsistencia", cnx)
                oAsistenciaCFG.ExtensionBusqueda = fCampoCFG(fila, "asis_extension_busqueda", 0)
                oAsistenciaCFG.DigitosLegajo = fCampoCFG(fila, "asis_digitos_legajo", 0)
                oAsistenciaCFG.Nocturnas = fCampoCFG(fila, "asis_nocturnas", tNO) = tSI
                oAsistenciaCFG.NocturnasDiscriminar = fCampoCFG(fila, "asis_nocturnas_discriminar", tNO) = tSI
                ' The time fields default to -9999. That value reaches the panel through
                ' fHoraIntStr and returns to the object through fHoraStrInt when saved, so the
                ' default goes through the same conversions as a stored time.
                oAsistenciaCFG.NocturnasDesde = fCampoCFG(fila, "asis_nocturnas_desde", -9999)
                oAsistenciaCFG.NocturnasHasta = fCampoCFG(fila, "asis_nocturnas_hasta", -9999)
                ' The default -1 matches what pGrabarAsistenciaCFG stores when the selected label
                ' matches no concept.
                oAsistenciaCFG.SabadoInglesConcepto = fCampoCFG(fila, "asis_sabado_ingles_concepto", -1)
                oAsistenciaCFG.SabadoInglesInicio = fCampoCFG(fila, "asis_sabado_ingles_inicio", -9999)
                oAsistenciaCFG.ProcesoAutomatico = fCampoCFG(fila, "asis_proceso_automatico", tNO) = tSI
                oAsistenciaCFG.ProcesoAutomaticoDesde = fCampoCFG(fila, "asis_proceso_automatico_desde", -9999)
                oAsistenciaCFG.ProcesoAutomaticoHasta = fCampoCFG(fila, "asis_proceso_automatico_hasta", -9999)
                ' Unlike the communication frequency, this frequency type is kept as display text,
                ' so its default is the text of tMIN rather than the code. pMostrarCFG and the
                ' save therefore copy it to and from the combo without converting it.
                oAsistenciaCFG.ProcesoAutomaticoFrecuenciaTipo = fCampoCFG(fila, "asis_proceso_automatico_frecuencia_tipo", fMsgFrecuenciaTipo(tMIN))
                oAsistenciaCFG.ProcesoAutomaticoFrecuenciaCantidad = fCampoCFG(fila, "asis_proceso_automatico_frecuencia_cantidad", 0)
                oAsistenciaCFG.ProcesoEnEjecucion = fCampoCFG(fila, "asis_proceso_en_ejecucion", tNO) = tSI
                oAsistenciaCFG.ExtrasMaximo = fCampoCFG(fila, "asis_extras_maximo", -9999)
                oAsistenciaCFG.ExtrasMinimo = fCampoCFG(fila, "asis_extras_minimo", -9999)
                oAsistenciaCFG.ArchivoSSJJ = fCampoCFG(fila, "asis_archivo_ssjj", "")
                ' This flag stays as tSI/tNO text in the object. It is compared with tSI only when
                ' the checkbox is filled.
                oAsistenciaCFG.LeerRelojAlProcesar = fCampoCFG(fila, "asis_leer_reloj_al_procesar", tNO)
                oAsistenciaCFG.CualquierEventoZK = fCampoCFG(fila, "asis_cualquierEventoZK", False)
                oAsistenciaCFG.HorasFijas = fCampoCFG(fila, "asis_horasFijas", -9999)
                ' The concepts' rounding and export codes, which processing, formConceptos and
                ' FormParametrosF22 read from oConceptos.
                Dim tConceptos As New DataTable
                ' Calling Fill on a New adapter without a variable is VB syntax. The order by
                ' idconcepto loads oConceptos in ascending id order.
                Call New OleDb.OleDbDataAdapter("select * from conceptos order by idconcepto", cnx).Fill(tConceptos)
                ' The list is cleared before it is refilled, so reading the settings again
                ' replaces the concepts instead of adding them a second time.
                oConceptos.Clear()
                For Each fila In tConceptos.Rows
                    ' Of the concept fields, only idconcepto is read directly with no default. UL
                    ' falls back to 1, TOL to 0, and the text fields to "".
                    oConceptos.Add(New cConcepto With {.ID = fila("idconcepto"), .Etiqueta = fCampoCFG(fila, "con_etiqueta", ""), .Codigo = fCampoCFG(fila, "con_codigo", ""),
                        .UL = fCampoCFG(fila, "con_ul", 1), .TOL = fCampoCFG(fila, "con_tolerancia", 0), .Expo = fCampoCFG(fila, "con_exportacion", "")})
                Next
            End If
            If bAccesos Then
                ' Inicializar runs before the read, and several fields pass their own current
                ' value as the default. A column that is missing or Null therefore keeps the value
                ' present after Inicializar instead of a fixed constant.
                oAccesosCFG.Inicializar()
                fila = fLeerFilaCFG("cfgAccesos", cnx)
                oAccesosCFG.TimeOut = fCampoCFG(fila, "acc_timeout", oAccesosCFG.TimeOut)
                oAccesosCFG.Reintentos = fCampoCFG(fila, "acc_reintentos", oAccesosCFG.Reintentos)
                oAccesosCFG.Duplicadas = fCampoCFG(fila, "acc_duplicadas", False)
                oAccesosCFG.ActualizarFechaHora = fCampoCFG(fila, "acc_sincroauto", False)
                oAccesosCFG.DiferenciaMinutos = fCampoCFG(fila, "acc_difmax", oAccesosCFG.DiferenciaMinutos)
                oAccesosCFG.ComandosLote = fCampoCFG(fila, "acc_lotecomandos", oAccesosCFG.ComandosLote)
                oAccesosCFG.EnvioMail = fCampoCFG(fila, "acc_mail_act", False)
                oAccesosCFG.EnvioATSC = fCampoCFG(fila, "acc_mail_AT_sincom", False)
                oAccesosCFG.EnvioATFH = fCampoCFG(fila, "acc_mail_AT_fuehor", False)
                oAccesosCFG.EnvioATRE = fCampoCFG(fila, "acc_mail_AT_ficerr", False)
                oAccesosCFG.CantidadETSC = fCampoCFG(fila, "acc_ET_sincom", oAccesosCFG.CantidadETSC)
                oAccesosCFG.CantidadETFH = fCampoCFG(fila, "acc_ET_fuehor", oAccesosCFG.CantidadETFH)
                oAccesosCFG.CantidadETRE = fCampoCFG(fila, "acc_ET_ficerr", oAccesosCFG.CantidadETRE)
                oAccesosCFG.SMTPServer = fCampoCFG(fila, "acc_SMTP_url", "")
                ' The port is kept as text, which is why pMostrarCFG compares it with the string
                ' "0".
                oAccesosCFG.SMTPPuerto = CStr(fCampoCFG(fila, "acc_SMTP_pto", oAccesosCFG.SMTPPuerto))
                oAccesosCFG.SMTPUsuario = fCampoCFG(fila, "acc_SMTP_usu", "")
                oAccesosCFG.SMTPClave = fCampoCFG(fila, "acc_SMTP_psw", "")
                oAccesosCFG.SMTPssl = fCampoCFG(fila, "acc_SMTP_ssl", True)
                oAccesosCFG.Remitente = fCampoCFG(fila, "acc_SMTP_rte", "")
                oAccesosCFG.Destinatario = fCampoCFG(fila, "acc_SMTP_des", "")
                oAccesosCFG.EnviarMailVisitado = fCampoCFG(fila, "acc_mail_visitado", False)
                oAccesosCFG.ImprimirCredencialVisita = fCampoCFG(fila, "acc_imprimir_credencial_visita", False)
                oAccesosCFG.perfilVisitas = fCampoCFG(fila, "acc_perfilVisitas", -1)
            End If
            If bSincro Then
                ' Same pattern as the access settings: inicializar first, then the current values
                ' act as the defaults for missing columns.
                oCfgSincro.inicializar()
                fila = fLeerFilaCFG("cfgSincroPersonas", cnx)
                oCfgSincro.sAutomaticoActivo = fCampoCFG(fila, "sincro_automatica", tNO)
                oCfgSincro.iDesde = fCampoCFG(fila, "Desde", oCfgSincro.iDesde)
                oCfgSincro.iHasta = fCampoCFG(fila, "Hasta", oCfgSincro.iHasta)
                oCfgSincro.sArchivo = fCampoCFG(fila, "Archivo", "")
                oCfgSincro.sUltimaSincroFecha = fCampoCFG(fila, "UltimaSincroFecha", oCfgSincro.sUltimaSincroFecha)
                oCfgSincro.iUltimaSincroHora = fCampoCFG(fila, "UltimaSincroHora", 0)
                oCfgSincro.sUltimaSincroTipo = fCampoCFG(fila, "UltimaSincroTipo", oCfgSincro.sUltimaSincroTipo)
                oCfgSincro.idEstacion = fCampoCFG(fila, "idEstacion", oCfgSincro.idEstacion)
                oCfgSincro.frecuenciaTipo = fCampoCFG(fila, "frecuenciaTipo", oCfgSincro.frecuenciaTipo)
                oCfgSincro.frecuenciaCantidad = fCampoCFG(fila, "frecuenciaCantidad", oCfgSincro.frecuenciaCantidad)
                oCfgSincro.defaultAsistencia = fCampoCFG(fila, "defaultAsistencia", tNO)
                oCfgSincro.defaultAccesos = fCampoCFG(fila, "defaultAccesos", tNO)
            End If
        Catch ex As Exception
            ' An exception ends the reading at the failing section. The sections after it keep
            ' whatever their objects held before. The lines after this block still run, so the
            ' panels are still filled and the flags are still cleared.
            MessageBox.Show("Error: " & ex.Message, "Rutina pLeerCFG", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ' pMostrarCFG fills every panel, not only the sections read in this call. Panels for
        ' sections that were not read show the objects' current values.
        If bMostrar Then pMostrarCFG()
        ' All six flags are cleared whatever sections were requested, so a partial read also
        ' discards pending change marks for the other sections.
        oSistemaCFG.CambioCFG = False
        oComunicacionCFG.Cambio = False
        oAsistenciaCFG.Cambio = False
        oAsistenciaCFG.CambioLegajos = False
        oAccesosCFG.Cambio = False
        oCfgSincro.cambio = False
    End Sub

    ''' <summary>Copies the settings objects into the fields of the settings panels.</summary>
    Private Sub pMostrarCFG()
        ' The setting-to-control mapping here must stay in step with the save methods, which read
        ' the same controls back into the objects.
        txtEmpresa.Text = oSistemaCFG.Empresa
        txtCUIT.Text = oSistemaCFG.CUIT
        chkSincronizarAtt.Checked = oSistemaCFG.SincronizarAtt
        txtBDAtt.Text = oSistemaCFG.DirbaseDatosAtt
        ' dirFotos and the serverCC/bdCC/userCC/passCC fields are not loaded by pLeerCFG. They
        ' show whatever oSistemaCFG already holds. The communication save copies the MySQL boxes
        ' back, while dirFotos is not written by any save shown here.
        txtFotos.Text = oSistemaCFG.dirFotos
        txtMySQLServidor.Text = oSistemaCFG.serverCC
        txtMySQLBase.Text = oSistemaCFG.bdCC
        txtMySQLUsuario.Text = oSistemaCFG.userCC
        txtMySQLClave.Text = oSistemaCFG.passCC
        txtSMTPServidor.Text = oAccesosCFG.SMTPServer
        ' Port 0 is no port: the box stays empty, as the all-or-nothing SMTP check of the save
        ' expects of an SMTP that isn't set.
        txtSMTPPuerto.Text = If(oAccesosCFG.SMTPPuerto = "0", "", oAccesosCFG.SMTPPuerto)
        txtSMTPUsuario.Text = oAccesosCFG.SMTPUsuario
        txtSMTPClave.Text = oAccesosCFG.SMTPClave
        chkSMTPssl.Checked = oAccesosCFG.SMTPssl

        ' Inicio and Fin go to the boxes as stored text, with no time conversion.
        txtInicio.Text = oComunicacionCFG.Inicio
        txtFin.Text = oComunicacionCFG.Fin
        cbFrecuenciaTipo.Text = fMsgFrecuenciaTipo(oComunicacionCFG.FrecuenciaTipo)
        txtFrecuenciaCantidad.Text = oComunicacionCFG.FrecuenciaCantidad
        optIniciarAutomatico.Checked = oComunicacionCFG.Automatico
        optBorrarRegistracionees.Checked = oComunicacionCFG.Borrar
        optActualizarFechaHora.Checked = oComunicacionCFG.ActualizarFechaHora
        txtArchivo.Text = oComunicacionCFG.ArchivoLectura
        ' The stored format codes become combo text through fTipoMsgFormato. The communication
        ' save reverses this with fMsgTipoFormato.
        cbFormato.Text = fTipoMsgFormato(oComunicacionCFG.FormatoArchivoLectura)
        cbFormatoSalida.Text = fTipoMsgFormato(oComunicacionCFG.FormatoSalida)
        iiMinutosDuplicado.Value = oComunicacionCFG.MinutosDuplicado
        chkFTP.Checked = oComunicacionCFG.EnvioFTP = tSI
        txtServerFTP.Text = oComunicacionCFG.ServerFTP
        txtPuertoFTP.Text = oComunicacionCFG.PuertoFTP
        txtUsuarioFTP.Text = oComunicacionCFG.UsuarioFTP
        txtClaveFTP.Text = oComunicacionCFG.ClaveFTP

        txtBusqueda.Text = oAsistenciaCFG.ExtensionBusqueda
        txtDigitosLegajo.Text = oAsistenciaCFG.DigitosLegajo
        chkNocturnas.Checked = oAsistenciaCFG.Nocturnas
        chkNocturnasDiscriminar.Checked = oAsistenciaCFG.NocturnasDiscriminar
        ' Times are held as integers and shown as text through fHoraIntStr. Each of these boxes is
        ' read back with fHoraStrInt when saving.
        txtNocturnasDesde.Text = fHoraIntStr(oAsistenciaCFG.NocturnasDesde)
        txtNocturnasHasta.Text = fHoraIntStr(oAsistenciaCFG.NocturnasHasta)
        ' The combo lists only selectable concepts (con_seleccionable = 'S'). The text set on the
        ' next line comes from a lookup by id over all concepts, so it can name a concept that is
        ' not in the list.
        pCargarCombo("select con_etiqueta as descripcion from conceptos where con_seleccionable = 'S' order by con_etiqueta", cbSabadoInglesConcepto, oCNX)
        ' Prefixing "" & makes the assigned value a string even when the lookup gives Nothing, for
        ' example for the default id -1.
        cbSabadoInglesConcepto.Text = "" & fValorConsulta(oCNX, "select con_etiqueta from conceptos where idconcepto = ?", oAsistenciaCFG.SabadoInglesConcepto)
        txtSabadoInglesInicio.Text = fHoraIntStr(oAsistenciaCFG.SabadoInglesInicio)
        txtExtrasMaximo.Text = fHoraIntStr(oAsistenciaCFG.ExtrasMaximo)
        txtExtrasMinimo.Text = fHoraIntStr(oAsistenciaCFG.ExtrasMinimo)
        txtArchivoSSJJ.Text = oAsistenciaCFG.ArchivoSSJJ
        txtHorasFijas.Text = fHoraIntStr(oAsistenciaCFG.HorasFijas)
        chkProcesoAutomatico.Checked = oAsistenciaCFG.ProcesoAutomatico
        txtAutomaticoDesde.Text = fHoraIntStr(oAsistenciaCFG.ProcesoAutomaticoDesde)
        txtAutomaticoHasta.Text = fHoraIntStr(oAsistenciaCFG.ProcesoAutomaticoHasta)
        ' No conversion is needed here because this frequency type is already stored as display
        ' text.
        cbAutomaticoFrecuenciaTipo.Text = oAsistenciaCFG.ProcesoAutomaticoFrecuenciaTipo
        txtAutomaticoFrecuenciaCantidad.Text = oAsistenciaCFG.ProcesoAutomaticoFrecuenciaCantidad
        ' The checkbox is ticked only when the stored text equals tSI.
        chkLeerReloj.Checked = oAsistenciaCFG.LeerRelojAlProcesar = tSI
        chkEventosZK.Checked = oAsistenciaCFG.CualquierEventoZK

        txtTimeOut.Text = oAccesosCFG.TimeOut
        txtReintentos.Text = oAccesosCFG.Reintentos
        chkDuplicadas.Checked = oAccesosCFG.Duplicadas
        chkFechaHora.Checked = oAccesosCFG.ActualizarFechaHora
        txtDiferenciaHora.Text = oAccesosCFG.DiferenciaMinutos
        chkEnvioMail.Checked = oAccesosCFG.EnvioMail
        chkEnvioSC.Checked = oAccesosCFG.EnvioATSC
        chkEnvioFH.Checked = oAccesosCFG.EnvioATFH
        chkEnvioRE.Checked = oAccesosCFG.EnvioATRE
        txtCantidadETSC.Text = oAccesosCFG.CantidadETSC
        txtCantidadETFH.Text = oAccesosCFG.CantidadETFH
        txtCantidadETRE.Text = oAccesosCFG.CantidadETRE
        txtRemitente.Text = oAccesosCFG.Remitente
        txtDestinatario.Text = oAccesosCFG.Destinatario
        chkMailVisitado.Checked = oAccesosCFG.EnviarMailVisitado
        chkImprimirCredencialVisita.Checked = oAccesosCFG.ImprimirCredencialVisita
        ' The visit profile is shown by its description, looked up from the stored id. The access
        ' save goes the other way, finding the id from the description.
        cbPerfilVisitas.Text = "" & fValorConsulta(oCNX, "select per_descripcion from accesosperfiles where idperfil = ?", oAccesosCFG.perfilVisitas)
        ' The access panel shows the same DigitosLegajo as txtDigitosLegajo on the attendance
        ' panel. Each save writes its own box's value into cfgAsistencia, so the save that runs
        ' last decides the stored value.
        txtAccDigitosLegajo.Text = oAsistenciaCFG.DigitosLegajo
    End Sub

    ''' <summary>
    ''' Saves the attendance and processing panels into cfgAsistencia. bMostrarResultado shows
    ''' the outcome; bAuditar writes the before and after values to the audit.
    ''' </summary>
    Public Sub pGrabarAsistenciaCFG(ByVal bMostrarResultado As Boolean, ByVal bAuditar As Boolean)
        ' The audit record holds two text snapshots. Antes is taken before the panel values are
        ' copied into oAsistenciaCFG, and Despues after, so their difference shows what the user
        ' changed.
        Dim oAuditoria As New cAuditoria

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "CFG Asistencia"
        oAuditoria.Antes = fTextoAsistenciaCFG()

        ' Val reads the leading number of the text and gives 0 for text with none. For example,
        ' "12abc" becomes 12 and "abc" becomes 0.
        oAsistenciaCFG.ExtensionBusqueda = Val(txtBusqueda.Text)
        oAsistenciaCFG.DigitosLegajo = Val(txtDigitosLegajo.Text)
        oAsistenciaCFG.Nocturnas = chkNocturnas.Checked
        oAsistenciaCFG.NocturnasDiscriminar = chkNocturnasDiscriminar.Checked
        oAsistenciaCFG.NocturnasDesde = fHoraStrInt(txtNocturnasDesde.Text)
        oAsistenciaCFG.NocturnasHasta = fHoraStrInt(txtNocturnasHasta.Text)
        ' The concept is found by its label. The binary If gives -1 when the lookup returns
        ' Nothing, for example when the combo is left blank.
        oAsistenciaCFG.SabadoInglesConcepto = If(fValorConsulta(oCNX, "select idconcepto from conceptos where con_etiqueta = ?", cbSabadoInglesConcepto.Text), -1)
        oAsistenciaCFG.SabadoInglesInicio = fHoraStrInt(txtSabadoInglesInicio.Text)
        oAsistenciaCFG.ExtrasMaximo = fHoraStrInt(txtExtrasMaximo.Text)
        oAsistenciaCFG.ExtrasMinimo = fHoraStrInt(txtExtrasMinimo.Text)
        oAsistenciaCFG.ArchivoSSJJ = txtArchivoSSJJ.Text
        oAsistenciaCFG.HorasFijas = fHoraStrInt(txtHorasFijas.Text)
        oAsistenciaCFG.ProcesoAutomatico = chkProcesoAutomatico.Checked
        oAsistenciaCFG.ProcesoAutomaticoDesde = fHoraStrInt(txtAutomaticoDesde.Text)
        oAsistenciaCFG.ProcesoAutomaticoHasta = fHoraStrInt(txtAutomaticoHasta.Text)
        ' The frequency type is stored exactly as the combo shows it.
        oAsistenciaCFG.ProcesoAutomaticoFrecuenciaTipo = cbAutomaticoFrecuenciaTipo.Text
        oAsistenciaCFG.ProcesoAutomaticoFrecuenciaCantidad = Val(txtAutomaticoFrecuenciaCantidad.Text)
        ' The Boolean checkbox is turned back into the tSI/tNO text that pLeerCFG compares
        ' against.
        oAsistenciaCFG.LeerRelojAlProcesar = If(chkLeerReloj.Checked, tSI, tNO)
        oAsistenciaCFG.CualquierEventoZK = chkEventosZK.Checked
        oAuditoria.Despues = fTextoAsistenciaCFG()

        Try
            With oAsistenciaCFG
                ' The update has no WHERE clause, so it writes every row of cfgAsistencia, while
                ' pLeerCFG reads only the first. With an empty table nothing is written and no
                ' error is raised. The values must follow the order of the "?" marks because OleDb
                ' binds parameters by position. Some flags go in as tSI/tNO text and
                ' CualquierEventoZK as a Boolean, matching how each column is read.
                pActualizarCFG("update cfgAsistencia set asis_extension_busqueda = ?, asis_digitos_legajo = ?, asis_nocturnas = ?, asis_nocturnas_discriminar = ?, " &
                    "asis_nocturnas_desde = ?, asis_nocturnas_hasta = ?, asis_sabado_ingles_concepto = ?, asis_sabado_ingles_inicio = ?, asis_extras_maximo = ?, " &
                    "asis_extras_minimo = ?, asis_archivo_ssjj = ?, asis_horasFijas = ?, asis_proceso_automatico = ?, asis_proceso_automatico_desde = ?, " &
                    "asis_proceso_automatico_hasta = ?, asis_proceso_automatico_frecuencia_tipo = ?, asis_proceso_automatico_frecuencia_cantidad = ?, " &
                    "asis_leer_reloj_al_procesar = ?, asis_cualquierEventoZK = ?",
                    .ExtensionBusqueda, .DigitosLegajo, If(.Nocturnas, tSI, tNO), If(.NocturnasDiscriminar, tSI, tNO),
                    .NocturnasDesde, .NocturnasHasta, .SabadoInglesConcepto, .SabadoInglesInicio, .ExtrasMaximo, .ExtrasMinimo, If(.ArchivoSSJJ, ""),
                    .HorasFijas, If(.ProcesoAutomatico, tSI, tNO), .ProcesoAutomaticoDesde, .ProcesoAutomaticoHasta, .ProcesoAutomaticoFrecuenciaTipo,
                    .ProcesoAutomaticoFrecuenciaCantidad, .LeerRelojAlProcesar, .CualquierEventoZK)
            End With
        Catch ex As Exception
            ' On failure the method returns before the audit and before the flags are cleared.
            ' oAsistenciaCFG already holds the panel values at this point, even though the table
            ' does not.
            MessageBox.Show("Error: " & ex.Message, "Grabacion parametros de asistencia", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' The audit is written only after the update succeeds, so no audit entry describes a
        ' change that was not saved.
        If bAuditar Then fGrabarAuditoria(oAuditoria, oCNX, "pGrabarAsistenciaCFG")
        ' Both flags are cleared because this save writes the legajo digits as well as the other
        ' attendance settings.
        oAsistenciaCFG.Cambio = False
        oAsistenciaCFG.CambioLegajos = False
        If bMostrarResultado Then MessageBox.Show("Grabacion de parametros de asistencia exitosa.", "Grabacion parametros de asistencia", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Saves the access settings panel into cfgAccesos, and the legajo digits that it shows into
    ''' cfgAsistencia. bMostrarResultado shows the outcome; bAuditar writes the before and after
    ''' values to the audit.
    ''' </summary>
    Public Sub pGrabarAccesosCFG(ByVal bMostrarResultado As Boolean, ByVal bAuditar As Boolean)
        Dim oAuditoria As New cAuditoria

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "CFG Accesos"
        oAuditoria.Antes = fTextoAccesosCFG()

        ' These lines follow the same read-back pattern as the attendance save: Val for the
        ' numeric boxes, Checked for the flags, and a lookup for the profile.
        oAccesosCFG.TimeOut = Val(txtTimeOut.Text)
        oAccesosCFG.Reintentos = Val(txtReintentos.Text)
        oAccesosCFG.Duplicadas = chkDuplicadas.Checked
        oAccesosCFG.ActualizarFechaHora = chkFechaHora.Checked
        oAccesosCFG.DiferenciaMinutos = Val(txtDiferenciaHora.Text)
        oAccesosCFG.EnvioMail = chkEnvioMail.Checked
        oAccesosCFG.EnvioATSC = chkEnvioSC.Checked
        oAccesosCFG.EnvioATFH = chkEnvioFH.Checked
        oAccesosCFG.EnvioATRE = chkEnvioRE.Checked
        oAccesosCFG.CantidadETSC = Val(txtCantidadETSC.Text)
        oAccesosCFG.CantidadETFH = Val(txtCantidadETFH.Text)
        oAccesosCFG.CantidadETRE = Val(txtCantidadETRE.Text)
        oAccesosCFG.Remitente = txtRemitente.Text
        oAccesosCFG.Destinatario = txtDestinatario.Text
        oAccesosCFG.EnviarMailVisitado = chkMailVisitado.Checked
        oAccesosCFG.ImprimirCredencialVisita = chkImprimirCredencialVisita.Checked
        ' The profile id is found from the selected description. The binary If stores -1 when the
        ' lookup returns Nothing.
        oAccesosCFG.perfilVisitas = If(fValorConsulta(oCNX, "select idperfil from accesosperfiles where per_descripcion = ?", cbPerfilVisitas.Text), -1)
        ' The legajo digits are taken from the access panel's own box, not from txtDigitosLegajo.
        oAsistenciaCFG.DigitosLegajo = Val(txtAccDigitosLegajo.Text)
        oAuditoria.Despues = fTextoAccesosCFG()

        Try
            With oAccesosCFG
                ' Only the sender and recipient are written among the SMTP settings. The server,
                ' port, user, password and ssl columns that pLeerCFG reads are not in this update.
                ' Booleans go in as Booleans, matching how pLeerCFG reads these columns with False
                ' defaults.
                pActualizarCFG("update cfgAccesos set acc_timeout = ?, acc_reintentos = ?, acc_duplicadas = ?, acc_sincroauto = ?, acc_difmax = ?, acc_mail_act = ?, " &
                    "acc_mail_AT_sincom = ?, acc_mail_AT_fuehor = ?, acc_mail_AT_ficerr = ?, acc_ET_sincom = ?, acc_ET_fuehor = ?, acc_ET_ficerr = ?, acc_SMTP_rte = ?, " &
                    "acc_SMTP_des = ?, acc_mail_visitado = ?, acc_imprimir_credencial_visita = ?, acc_perfilVisitas = ?",
                    .TimeOut, .Reintentos, .Duplicadas, .ActualizarFechaHora, .DiferenciaMinutos, .EnvioMail, .EnvioATSC, .EnvioATFH, .EnvioATRE,
                    .CantidadETSC, .CantidadETFH, .CantidadETRE, .Remitente, .Destinatario, .EnviarMailVisitado, .ImprimirCredencialVisita, .perfilVisitas)
            End With
            ' This is a separate statement, run after cfgAccesos is written. If it fails,
            ' cfgAccesos already holds the new values, the error is shown, and no audit is
            ' written.
            pActualizarCFG("update cfgAsistencia set asis_digitos_legajo = ?", oAsistenciaCFG.DigitosLegajo)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Grabacion parametros de accesos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        If bAuditar Then fGrabarAuditoria(oAuditoria, oCNX, "pGrabarAccesosCFG")
        ' Only the access change flag is cleared here. CambioLegajos keeps its value even though
        ' the legajo digits were just saved.
        oAccesosCFG.Cambio = False
        If bMostrarResultado Then MessageBox.Show("Grabacion de parametros de accesos exitosa.", "Grabacion parametros de accesos", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Saves the communication panel into cfgComunicacion, and its station, agent mode and close
    ''' options and the records database (ralmedex) into info.cfg. bMostrarResultado shows the
    ''' outcome; bAuditar writes the before and after values to the audit.
    ''' </summary>
    Public Sub pGrabarComunicacionCFG(ByVal bMostrarResultado As Boolean, ByVal bAuditar As Boolean)
        Dim oAuditoria As New cAuditoria

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "CfgComunicacion"
        oAuditoria.Antes = fTextoComunicacionCFG()

        oComunicacionCFG.Inicio = txtInicio.Text
        oComunicacionCFG.Fin = txtFin.Text
        ' The combo text is turned back into the code that pLeerCFG and the table hold.
        oComunicacionCFG.FrecuenciaTipo = fTipoFrecuenciaTipo(cbFrecuenciaTipo.Text)
        oComunicacionCFG.FrecuenciaCantidad = Val(txtFrecuenciaCantidad.Text)
        oComunicacionCFG.Automatico = optIniciarAutomatico.Checked
        oComunicacionCFG.Borrar = optBorrarRegistracionees.Checked
        oComunicacionCFG.ActualizarFechaHora = optActualizarFechaHora.Checked
        oComunicacionCFG.ArchivoLectura = txtArchivo.Text
        ' Both format combos go back through fMsgTipoFormato, the reverse of the fTipoMsgFormato
        ' calls in pMostrarCFG.
        oComunicacionCFG.FormatoArchivoLectura = fMsgTipoFormato(cbFormato.Text)
        oComunicacionCFG.FormatoSalida = fMsgTipoFormato(cbFormatoSalida.Text)
        oComunicacionCFG.MinutosDuplicado = iiMinutosDuplicado.Value
        oComunicacionCFG.EnvioFTP = If(chkFTP.Checked, tSI, tNO)
        oComunicacionCFG.ServerFTP = txtServerFTP.Text
        oComunicacionCFG.PuertoFTP = Val(txtPuertoFTP.Text)
        oComunicacionCFG.UsuarioFTP = txtUsuarioFTP.Text
        oComunicacionCFG.ClaveFTP = txtClaveFTP.Text
        ' modoAgente, CerrarAutomatico and the oSistemaCFG values below are not columns in the
        ' update that follows. They are saved by fGrabarInfoCFG after the table update.
        oComunicacionCFG.modoAgente = chkModoAgente.Checked
        oComunicacionCFG.CerrarAutomatico = chkCerrar.Checked
        ' "Sin Estacion" is no station row, so it is kept as -1, as the clocks without a station are.
        oSistemaCFG.Estacion = cbEstaciones.Text
        oSistemaCFG.serverCC = txtMySQLServidor.Text
        oSistemaCFG.bdCC = txtMySQLBase.Text
        oSistemaCFG.userCC = txtMySQLUsuario.Text
        oSistemaCFG.passCC = txtMySQLClave.Text
        ' The station id is found by the combo's description and written to com_estacion.
        oComunicacionCFG.Estacion = If(fValorConsulta(oCNX, "select idestacion from estaciones where est_descripcion = ?", cbEstaciones.Text), -1)
        oAuditoria.Despues = fTextoComunicacionCFG()

        Try
            With oComunicacionCFG
                ' Like the other saves, this updates every row, and its values must follow the
                ' order of the "?" marks. Flags go in as tSI/tNO text, while EnvioFTP is already
                ' held as text.
                pActualizarCFG("update cfgComunicacion set com_inicio = ?, com_fin = ?, com_frecuencia_tipo = ?, com_frecuencia_cantidad = ?, com_automatico = ?, " &
                    "com_borrar = ?, com_actualizar_fecha_hora = ?, com_archivo_lectura = ?, com_formato_archivo_lectura = ?, com_formato_salida = ?, " &
                    "com_minutos_duplicado = ?, com_estacion = ?, com_ftp = ?, com_ftp_server = ?, com_ftp_puerto = ?, com_ftp_usuario = ?, com_ftp_clave = ?",
                    .Inicio, .Fin, .FrecuenciaTipo, .FrecuenciaCantidad, If(.Automatico, tSI, tNO), If(.Borrar, tSI, tNO),
                    If(.ActualizarFechaHora, tSI, tNO), .ArchivoLectura, .FormatoArchivoLectura, .FormatoSalida, .MinutosDuplicado, .Estacion,
                    .EnvioFTP, .ServerFTP, .PuertoFTP, .UsuarioFTP, .ClaveFTP)
            End With
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Grabacion parametros de comunicacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        ' fGrabarInfoCFG runs only after the table update succeeds. When it returns False the
        ' method stops before the audit and before Cambio is cleared, although cfgComunicacion has
        ' already been written.
        If Not fGrabarInfoCFG() Then Exit Sub

        If bAuditar Then fGrabarAuditoria(oAuditoria, oCNX, "pGrabarComunicacionCFG")
        oComunicacionCFG.Cambio = False
        If bMostrarResultado Then MessageBox.Show("Grabacion de parametros de comunicacion exitosa.", "Grabacion parametros de comunicacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Builds the one-line audit text for the communication settings, as label/value pairs
    ''' separated by "; ". It also covers modoAgente and CerrarAutomatico, which are saved to
    ''' info.cfg rather than to the table. The FTP part reads server:port then user, for example
    ''' "FTP: S host:21 user" when EnvioFTP holds "S".
    ''' </summary>
    Private Function fTextoComunicacionCFG() As String
        With oComunicacionCFG
            Return "Ini: " & .Inicio & "; Fin: " & .Fin & "; Frec: " & .FrecuenciaCantidad & " " & fMsgFrecuenciaTipo(.FrecuenciaTipo) & "; Aut: " & .Automatico &
                "; Bor: " & .Borrar & "; FH: " & .ActualizarFechaHora & "; Arch: " & .ArchivoLectura & "; Fmto: " & .FormatoArchivoLectura &
                "; FmtoSal: " & .FormatoSalida & "; MinDup: " & .MinutosDuplicado & "; Est: " & .Estacion & "; FTP: " & .EnvioFTP & " " & .ServerFTP &
                ":" & .PuertoFTP & " " & .UsuarioFTP & "; Agente: " & .modoAgente & "; Cerrar: " & .CerrarAutomatico
        End With
    End Function

    ''' <summary>
    ''' The access audit text ends with DigLeg, taken from oAsistenciaCFG, because the access save
    ''' also writes the legajo digits.
    ''' </summary>
    Private Function fTextoAccesosCFG() As String
        With oAccesosCFG
            Return "TO: " & .TimeOut & "; Reint: " & .Reintentos & "; Dup: " & .Duplicadas & "; SincAut: " & .ActualizarFechaHora & "; DifMin: " & .DiferenciaMinutos &
                "; Mail: " & .EnvioMail & "; SC: " & .EnvioATSC & " " & .CantidadETSC & "; FH: " & .EnvioATFH & " " & .CantidadETFH & "; RE: " & .EnvioATRE & " " & .CantidadETRE &
                "; Rte: " & .Remitente & "; Dtno: " & .Destinatario & "; MailVis: " & .EnviarMailVisitado & "; CredVis: " & .ImprimirCredencialVisita &
                "; PerfVis: " & .perfilVisitas & "; DigLeg: " & oAsistenciaCFG.DigitosLegajo
        End With
    End Function

    ''' <summary>
    ''' Times appear here as their stored integers, not in the text form the panels show.
    ''' </summary>
    Private Function fTextoAsistenciaCFG() As String
        With oAsistenciaCFG
            Return "Busq: " & .ExtensionBusqueda & "; DigLeg: " & .DigitosLegajo & "; Noc: " & .Nocturnas & "; NocDis: " & .NocturnasDiscriminar &
                "; NocD: " & .NocturnasDesde & "; NocH: " & .NocturnasHasta & "; SICpto: " & .SabadoInglesConcepto & "; SIIni: " & .SabadoInglesInicio &
                "; ExMax: " & .ExtrasMaximo & "; ExMin: " & .ExtrasMinimo & "; SSJJ: " & .ArchivoSSJJ & "; HsFij: " & .HorasFijas &
                "; ProcAut: " & .ProcesoAutomatico & "; PAD: " & .ProcesoAutomaticoDesde & "; PAH: " & .ProcesoAutomaticoHasta &
                "; PAFr: " & .ProcesoAutomaticoFrecuenciaCantidad & " " & .ProcesoAutomaticoFrecuenciaTipo & "; LeerRel: " & .LeerRelojAlProcesar & "; EvtZK: " & .CualquierEventoZK
        End With
    End Function

    ''' <summary>Runs an update of a settings table with the values for its "?" marks, in order.</summary>
    Private Sub pActualizarCFG(ByVal sSql As String, ByVal ParamArray valores() As Object)
        ' Every settings save goes through the shared oCNX, which is opened here if it is closed
        ' and left open.
        Dim oCmd As New OleDb.OleDbCommand(sSql, oCNX)
        If oCNX.State = ConnectionState.Closed Then oCNX.Open()
        For Each valor As Object In valores
            ' OleDb binds parameters by position, so the "?" name is ignored and the order of
            ' valores must match the order of the marks. AddWithValue takes the parameter type
            ' from each value, so Booleans, numbers and text each go in as their own type.
            oCmd.Parameters.AddWithValue("?", valor)
        Next
        ' The affected-row count is ignored, so an update that matches no row counts as success.
        oCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>The first row of a settings table; Nothing when the table has no row.</summary>
    Private Function fLeerFilaCFG(ByVal sTabla As String, ByVal cnx As OleDb.OleDbConnection) As DataRow
        Dim tabla As New DataTable
        ' The table name is concatenated into the query. Every caller shown passes a fixed table
        ' name.
        Call New OleDb.OleDbDataAdapter("select * from " & sTabla, cnx).Fill(tabla)
        If tabla.Rows.Count = 0 Then Return Nothing
        Return tabla.Rows(0)
    End Function

    ''' <summary>A setting that the table does not hold, or holds as Null, takes its default.</summary>
    Private Function fCampoCFG(ByVal fila As DataRow, ByVal sCampo As String, ByVal vDefecto As Object) As Object
        ' There are three fallback cases: no row, no such column, or a Null value. For example,
        ' fCampoCFG(fila, "com_ftp_puerto", 21) returns 21 for a table without that column.
        ' Otherwise the stored value is returned with the database's type, not the default's.
        If fila Is Nothing OrElse Not fila.Table.Columns.Contains(sCampo) OrElse IsDBNull(fila(sCampo)) Then Return vDefecto
        Return fila(sCampo)
    End Function

    ''' <summary>
    ''' Makes the file of a saved template for the automatic sending and returns its path, or ""
    ''' when no file is made. The export to payroll (SSJJ) writes its file through
    ''' FormReportesAsis.pExpoSSJJ over the results that match the template's dates (set by
    ''' timerReportes_Tick) and filters, selected as the reports screen selects them.
    ''' </summary>
    Private Function pGenerarReporte(ByVal oPlantilla As cFiltroReporte, ByVal cnx As OleDb.OleDbConnection) As String
        ' Only SSJJ templates set to export to a file with a non-empty file name produce a file.
        ' Every other template returns "" at once.
        If oPlantilla.TipoReporte <> tSSJJ OrElse Not oPlantilla.ExpoArchivo OrElse oPlantilla.ArchivoExpo = "" Then Return ""
        ' The old file is deleted first so that the existence check after the export proves the
        ' export wrote a new file, rather than finding a file left from an earlier run.
        If IO.File.Exists(oPlantilla.ArchivoExpo) Then IO.File.Delete(oPlantilla.ArchivoExpo)
        ' fComandoResultados builds the results command from the template and pExpoSSJJ writes the
        ' file. Any exception from either call goes to the caller, since nothing here catches it.
        FormReportesAsis.pExpoSSJJ(FormReportesAsis.fComandoResultados(oPlantilla, cnx), oPlantilla, cnx)
        ' The path is returned only if the file now exists. An export that writes nothing gives
        ' "".
        If IO.File.Exists(oPlantilla.ArchivoExpo) Then Return oPlantilla.ArchivoExpo
        Return ""
    End Function

End Class
