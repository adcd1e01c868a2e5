Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Opcion1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Opcion2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelComunicacionCFG = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnCnxMysql = New DevComponents.DotNetBar.ButtonX()
        Me.txtMySQLUsuario = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtMySQLServidor = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtMySQLClave = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX38 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX39 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX40 = New DevComponents.DotNetBar.LabelX()
        Me.txtMySQLBase = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cbFormatoSalida = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.iiMinutosDuplicado = New DevComponents.Editors.IntegerInput()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtUsuarioFTP = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtServerFTP = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtClaveFTP = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblClaveFTP = New DevComponents.DotNetBar.LabelX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.lblPuertoFTP = New DevComponents.DotNetBar.LabelX()
        Me.txtPuertoFTP = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.chkFTP = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.cbEstaciones = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.grpOtrasOopciones = New System.Windows.Forms.GroupBox()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.txtArchivo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.cbFormato = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.bntComunicacionGrabar = New DevComponents.DotNetBar.ButtonX()
        Me.ReflectionImage3 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpCfgComunicacion = New System.Windows.Forms.GroupBox()
        Me.chkModoAgente = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkCerrar = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtFrecuenciaCantidad = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbFrecuenciaTipo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtInicio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.optActualizarFechaHora = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optBorrarRegistracionees = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtFin = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.optIniciarAutomatico = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.panelSistemaCFG = New System.Windows.Forms.Panel()
        Me.LabelX45 = New DevComponents.DotNetBar.LabelX()
        Me.txtFotos = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnBuscarFotos = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX44 = New DevComponents.DotNetBar.LabelX()
        Me.cbCamarasFotoCFG = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX43 = New DevComponents.DotNetBar.LabelX()
        Me.cbCamarasCFG = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.gbSMTP = New System.Windows.Forms.GroupBox()
        Me.chkSMTPssl = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.txtSMTPClave = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSMTPClave = New DevComponents.DotNetBar.LabelX()
        Me.txtSMTPPuerto = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSMTPUsuario = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.txtSMTPServidor = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSMTPUsuario = New DevComponents.DotNetBar.LabelX()
        Me.chkSincronizarAtt = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btnBuscarBDAtt = New DevComponents.DotNetBar.ButtonX()
        Me.chkWebCam = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtBDAtt = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnGrabarCFGSistema = New DevComponents.DotNetBar.ButtonX()
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.grupoEmpresa = New System.Windows.Forms.GroupBox()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.txtCUIT = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.txtEmpresa = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.grupoBDCronosXXI = New System.Windows.Forms.GroupBox()
        Me.rbPG = New System.Windows.Forms.RadioButton()
        Me.btnRepararBD = New DevComponents.DotNetBar.ButtonX()
        Me.txtServidorBD = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtClaveBD = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblClaveBD = New DevComponents.DotNetBar.LabelX()
        Me.txtBD = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.rbMSSQL = New System.Windows.Forms.RadioButton()
        Me.lblUsuarioBD = New DevComponents.DotNetBar.LabelX()
        Me.rbAccess = New System.Windows.Forms.RadioButton()
        Me.txtUsuarioBD = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnRevisarBaseDatos = New DevComponents.DotNetBar.ButtonX()
        Me.chkMantenerBD = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblServerBD = New DevComponents.DotNetBar.LabelX()
        Me.lblBD = New DevComponents.DotNetBar.LabelX()
        Me.lblDirBaseDatos = New DevComponents.DotNetBar.LabelX()
        Me.txtDirBaseDatos = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnConectarBD = New DevComponents.DotNetBar.ButtonX()
        Me.btnBuscarBD = New DevComponents.DotNetBar.ButtonX()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblSincroProxima = New DevComponents.DotNetBar.LabelX()
        Me.lblSincroUltimaFecha = New DevComponents.DotNetBar.LabelX()
        Me.lblVencimiento = New DevComponents.DotNetBar.LabelX()
        Me.lblComFin = New DevComponents.DotNetBar.LabelX()
        Me.lblComComienzo = New DevComponents.DotNetBar.LabelX()
        Me.lblComInfo = New DevComponents.DotNetBar.LabelX()
        Me.lblComEstado = New DevComponents.DotNetBar.LabelX()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.lblIncrozk = New DevComponents.DotNetBar.LabelX()
        Me.lblStart = New DevComponents.DotNetBar.LabelX()
        Me.lblEnd = New DevComponents.DotNetBar.LabelX()
        Me.lblProcesando = New DevComponents.DotNetBar.LabelX()
        Me.pbProcesando = New System.Windows.Forms.PictureBox()
        Me.lblUsuario = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblTituloEstadoProceso = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.lblGrabar = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.lblSalir = New System.Windows.Forms.ToolStripLabel()
        Me.explorerBar1 = New DevComponents.DotNetBar.ExplorerBar()
        Me.ebgSIS = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.btnSistemaCfg = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistemaUsuarios = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAuditoria = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMantenimiento = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAutomatizarReportes = New DevComponents.DotNetBar.ButtonItem()
        Me.btnLogout = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ebgCOM = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.btnComunicacionCfg = New DevComponents.DotNetBar.ButtonItem()
        Me.btnComunicacionEstaciones = New DevComponents.DotNetBar.ButtonItem()
        Me.btnComunicacionRelojes = New DevComponents.DotNetBar.ButtonItem()
        Me.btnRegistros = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDownload = New DevComponents.DotNetBar.ButtonItem()
        Me.btnUpload = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMonitor = New DevComponents.DotNetBar.ButtonItem()
        Me.ebgPER = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.btnPersonasGrupos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPersonasAbm = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSincro = New DevComponents.DotNetBar.ButtonItem()
        Me.ebgASIS = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.btnAsistenciaCfg = New DevComponents.DotNetBar.ButtonItem()
        Me.btnProcesos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnConceptos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHorariosAbm = New DevComponents.DotNetBar.ButtonItem()
        Me.btnJustificacionesAbm = New DevComponents.DotNetBar.ButtonItem()
        Me.btnFeriados = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCategorias = New DevComponents.DotNetBar.ButtonItem()
        Me.btnNovedades = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMMD = New DevComponents.DotNetBar.ButtonItem()
        Me.btnReportes = New DevComponents.DotNetBar.ButtonItem()
        Me.ebgChekinXXI = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.btnAccesosCFG = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAccesosABMHorarios = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAccesosABMAccesos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAccesosABMPerfiles = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAccesosABMNotificaciones = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAccesosMonitoreo = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVisitas = New DevComponents.DotNetBar.ButtonItem()
        Me.btnOperaciones = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAccesosReportes = New DevComponents.DotNetBar.ButtonItem()
        Me.panelLogin = New System.Windows.Forms.Panel()
        Me.ReflectionImage2 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.btnLogin = New DevComponents.DotNetBar.ButtonX()
        Me.txtClave = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtUsuario = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.panelAsistenciaCFG = New System.Windows.Forms.Panel()
        Me.txtHorasFijas = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX41 = New DevComponents.DotNetBar.LabelX()
        Me.cmdBuscar = New DevComponents.DotNetBar.ButtonX()
        Me.txtArchivoSSJJ = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtExtrasMaximo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExtrasMinimo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.btnGrabar = New DevComponents.DotNetBar.ButtonX()
        Me.ReflectionImage4 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cbSabadoInglesConcepto = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.txtSabadoInglesInicio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkNocturnasDiscriminar = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtNocturnasHasta = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.txtNocturnasDesde = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.chkNocturnas = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtDigitosLegajo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.txtBusqueda = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.TimerProceso = New System.Windows.Forms.Timer(Me.components)
        Me.panelProcesos = New System.Windows.Forms.Panel()
        Me.btnProcesosGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.chkLeerReloj = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkEventosZK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grupoProcesarAutomatico = New System.Windows.Forms.GroupBox()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.txtAutomaticoFrecuenciaCantidad = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbAutomaticoFrecuenciaTipo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.txtAutomaticoHasta = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.txtAutomaticoDesde = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.chkProcesoAutomatico = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ReflectionImage5 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.lblTituloProcesos = New DevComponents.DotNetBar.LabelX()
        Me.grupoOperacionesAsistencia = New System.Windows.Forms.GroupBox()
        Me.lblRestablecerProceso = New DevComponents.DotNetBar.LabelX()
        Me.btnLeerArchivo = New DevComponents.DotNetBar.ButtonX()
        Me.btnProcesar = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.dtiReprocesarHasta = New System.Windows.Forms.DateTimePicker()
        Me.dtiReprocesarDesde = New System.Windows.Forms.DateTimePicker()
        Me.lblPersonasReproceso = New DevComponents.DotNetBar.LabelX()
        Me.chkFeriado = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkProcesarCero = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkFichadasMMD = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btnReprocesar = New DevComponents.DotNetBar.ButtonX()
        Me.chkJustificacionesMMD = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHorarioMMD = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.TimerComunicacion = New System.Windows.Forms.Timer(Me.components)
        Me.panelMonitoreo = New System.Windows.Forms.Panel()
        Me.lblComProximaEjecucion = New DevComponents.DotNetBar.LabelX()
        Me.lblFrecuencia = New DevComponents.DotNetBar.LabelX()
        Me.lblFin = New DevComponents.DotNetBar.LabelX()
        Me.lblInicio = New DevComponents.DotNetBar.LabelX()
        Me.ReflectionLabel1 = New DevComponents.DotNetBar.Controls.ReflectionLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnIniciar = New System.Windows.Forms.ToolStripButton()
        Me.btnDetener = New System.Windows.Forms.ToolStripButton()
        Me.btnCerrar = New System.Windows.Forms.ToolStripButton()
        Me.lvComunicacion = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.cFecha = New System.Windows.Forms.ColumnHeader()
        Me.cReloj = New System.Windows.Forms.ColumnHeader()
        Me.cOperacion = New System.Windows.Forms.ColumnHeader()
        Me.cDetalle = New System.Windows.Forms.ColumnHeader()
        Me.EventLog1 = New System.Diagnostics.EventLog()
        Me.timerProteccion = New System.Windows.Forms.Timer(Me.components)
        Me.panelAccesosCFG = New System.Windows.Forms.Panel()
        Me.LabelX46 = New DevComponents.DotNetBar.LabelX()
        Me.txtAccDigitosLegajo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX42 = New DevComponents.DotNetBar.LabelX()
        Me.cbPerfilVisitas = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtCantidadETFH = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCantidadETSC = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.txtCantidadETRE = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX36 = New DevComponents.DotNetBar.LabelX()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.chkMailVisitado = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtDestinatario = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtRemitente = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.lblRemitente = New DevComponents.DotNetBar.LabelX()
        Me.chkEnvioRE = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkEnvioFH = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkEnvioSC = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkEnvioMail = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btnGrabarCFG = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.chkImprimirCredencialVisita = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtReintentos = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblReintentos = New DevComponents.DotNetBar.LabelX()
        Me.chkDuplicadas = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtTimeOut = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDiferenciaHora = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.chkFechaHora = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblFechaHora = New DevComponents.DotNetBar.LabelX()
        Me.lblTimeOut = New DevComponents.DotNetBar.LabelX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ReflectionImage6 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.TimerVencimientos = New System.Windows.Forms.Timer(Me.components)
        Me.timerSincro = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pbVisitas = New System.Windows.Forms.PictureBox()
        Me.pbF22net2 = New System.Windows.Forms.PictureBox()
        Me.pbAsisXXI2 = New System.Windows.Forms.PictureBox()
        Me.lbldemo = New DevComponents.DotNetBar.LabelX()
        Me.pbChekinXXI = New System.Windows.Forms.PictureBox()
        Me.pbF22Net = New System.Windows.Forms.PictureBox()
        Me.pbOpcomXXI = New System.Windows.Forms.PictureBox()
        Me.pbAsisWP = New System.Windows.Forms.PictureBox()
        Me.pbAsisXXI = New System.Windows.Forms.PictureBox()
        Me.lblVersion = New DevComponents.DotNetBar.LabelX()
        Me.timerReportes = New System.Windows.Forms.Timer(Me.components)
        Me.regSBXPC = New AxSBXPCLib.AxSBXPC()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.panelComunicacionCFG.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.iiMinutosDuplicado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.grpOtrasOopciones.SuspendLayout()
        Me.grpCfgComunicacion.SuspendLayout()
        Me.panelSistemaCFG.SuspendLayout()
        Me.gbSMTP.SuspendLayout()
        Me.grupoEmpresa.SuspendLayout()
        Me.grupoBDCronosXXI.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.pbProcesando, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.explorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLogin.SuspendLayout()
        Me.panelAsistenciaCFG.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.panelProcesos.SuspendLayout()
        Me.grupoProcesarAutomatico.SuspendLayout()
        Me.grupoOperacionesAsistencia.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.panelMonitoreo.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAccesosCFG.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pbVisitas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbF22net2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAsisXXI2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbChekinXXI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbF22Net, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbOpcomXXI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAsisWP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAsisXXI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.regSBXPC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'ContextMenuStrip1
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Opcion1ToolStripMenuItem, Me.ToolStripMenuItem1, Me.Opcion2ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(139, 58)
        'Opcion1ToolStripMenuItem
        Me.Opcion1ToolStripMenuItem.Name = "Opcion1ToolStripMenuItem"
        Me.Opcion1ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.Opcion1ToolStripMenuItem.Text = "Opcion 1"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(135, 6)
        'Opcion2ToolStripMenuItem
        Me.Opcion2ToolStripMenuItem.Name = "Opcion2ToolStripMenuItem"
        Me.Opcion2ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.Opcion2ToolStripMenuItem.Text = "Opcion 2"
        'panelComunicacionCFG
        Me.panelComunicacionCFG.AutoScrollMargin = New System.Drawing.Size(2, 2)
        Me.panelComunicacionCFG.BackColor = System.Drawing.SystemColors.Control
        Me.panelComunicacionCFG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelComunicacionCFG.Controls.Add(Me.GroupBox2)
        Me.panelComunicacionCFG.Controls.Add(Me.GroupBox8)
        Me.panelComunicacionCFG.Controls.Add(Me.GroupBox1)
        Me.panelComunicacionCFG.Controls.Add(Me.LabelX29)
        Me.panelComunicacionCFG.Controls.Add(Me.cbEstaciones)
        Me.panelComunicacionCFG.Controls.Add(Me.grpOtrasOopciones)
        Me.panelComunicacionCFG.Controls.Add(Me.bntComunicacionGrabar)
        Me.panelComunicacionCFG.Controls.Add(Me.ReflectionImage3)
        Me.panelComunicacionCFG.Controls.Add(Me.Label5)
        Me.panelComunicacionCFG.Controls.Add(Me.grpCfgComunicacion)
        Me.panelComunicacionCFG.Location = New System.Drawing.Point(287, 111)
        Me.panelComunicacionCFG.Margin = New System.Windows.Forms.Padding(4)
        Me.panelComunicacionCFG.Name = "panelComunicacionCFG"
        Me.panelComunicacionCFG.Size = New System.Drawing.Size(1054, 484)
        Me.panelComunicacionCFG.TabIndex = 4
        Me.panelComunicacionCFG.Visible = False
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.btnCnxMysql)
        Me.GroupBox2.Controls.Add(Me.txtMySQLUsuario)
        Me.GroupBox2.Controls.Add(Me.txtMySQLServidor)
        Me.GroupBox2.Controls.Add(Me.txtMySQLClave)
        Me.GroupBox2.Controls.Add(Me.LabelX4)
        Me.GroupBox2.Controls.Add(Me.LabelX38)
        Me.GroupBox2.Controls.Add(Me.LabelX39)
        Me.GroupBox2.Controls.Add(Me.LabelX40)
        Me.GroupBox2.Controls.Add(Me.txtMySQLBase)
        Me.GroupBox2.Location = New System.Drawing.Point(625, 228)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(399, 158)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fichadas ralmedex (PostgreSQL)"
        'btnCnxMysql
        Me.btnCnxMysql.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCnxMysql.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnCnxMysql.Image = My.Resources.Resources.DBconnection
        Me.btnCnxMysql.ImageFixedSize = New System.Drawing.Size(15, 15)
        Me.btnCnxMysql.Location = New System.Drawing.Point(209, 127)
        Me.btnCnxMysql.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCnxMysql.Name = "btnCnxMysql"
        Me.btnCnxMysql.Size = New System.Drawing.Size(175, 27)
        Me.btnCnxMysql.TabIndex = 22
        Me.btnCnxMysql.Text = "Probar Conexion"
        'txtMySQLUsuario
        Me.txtMySQLUsuario.Border.Class = "TextBoxBorder"
        Me.txtMySQLUsuario.Location = New System.Drawing.Point(117, 71)
        Me.txtMySQLUsuario.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMySQLUsuario.Name = "txtMySQLUsuario"
        Me.txtMySQLUsuario.Size = New System.Drawing.Size(267, 22)
        Me.txtMySQLUsuario.TabIndex = 20
        'txtMySQLServidor
        Me.txtMySQLServidor.Border.Class = "TextBoxBorder"
        Me.txtMySQLServidor.Location = New System.Drawing.Point(116, 20)
        Me.txtMySQLServidor.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMySQLServidor.Name = "txtMySQLServidor"
        Me.txtMySQLServidor.Size = New System.Drawing.Size(268, 22)
        Me.txtMySQLServidor.TabIndex = 18
        'txtMySQLClave
        Me.txtMySQLClave.Border.Class = "TextBoxBorder"
        Me.txtMySQLClave.Location = New System.Drawing.Point(117, 97)
        Me.txtMySQLClave.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMySQLClave.Name = "txtMySQLClave"
        Me.txtMySQLClave.Size = New System.Drawing.Size(267, 22)
        Me.txtMySQLClave.TabIndex = 21
        Me.txtMySQLClave.UseSystemPasswordChar = True
        'LabelX4
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(15, 101)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(36, 17)
        Me.LabelX4.TabIndex = 15
        Me.LabelX4.Text = "Clave"
        'LabelX38
        Me.LabelX38.AutoSize = True
        Me.LabelX38.Location = New System.Drawing.Point(16, 79)
        Me.LabelX38.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX38.Name = "LabelX38"
        Me.LabelX38.Size = New System.Drawing.Size(47, 17)
        Me.LabelX38.TabIndex = 14
        Me.LabelX38.Text = "Usuario"
        'LabelX39
        Me.LabelX39.AutoSize = True
        Me.LabelX39.Location = New System.Drawing.Point(15, 27)
        Me.LabelX39.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX39.Name = "LabelX39"
        Me.LabelX39.Size = New System.Drawing.Size(51, 17)
        Me.LabelX39.TabIndex = 17
        Me.LabelX39.Text = "Servidor"
        'LabelX40
        Me.LabelX40.AutoSize = True
        Me.LabelX40.Location = New System.Drawing.Point(15, 54)
        Me.LabelX40.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX40.Name = "LabelX40"
        Me.LabelX40.Size = New System.Drawing.Size(85, 17)
        Me.LabelX40.TabIndex = 16
        Me.LabelX40.Text = "Base de datos"
        'txtMySQLBase
        Me.txtMySQLBase.Border.Class = "TextBoxBorder"
        Me.txtMySQLBase.Location = New System.Drawing.Point(116, 46)
        Me.txtMySQLBase.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMySQLBase.Name = "txtMySQLBase"
        Me.txtMySQLBase.Size = New System.Drawing.Size(268, 22)
        Me.txtMySQLBase.TabIndex = 19
        'GroupBox8
        Me.GroupBox8.Controls.Add(Me.cbFormatoSalida)
        Me.GroupBox8.Controls.Add(Me.LabelX37)
        Me.GroupBox8.Controls.Add(Me.iiMinutosDuplicado)
        Me.GroupBox8.Controls.Add(Me.LabelX19)
        Me.GroupBox8.Location = New System.Drawing.Point(208, 282)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Size = New System.Drawing.Size(399, 84)
        Me.GroupBox8.TabIndex = 16
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Otros parametros"
        'cbFormatoSalida
        Me.cbFormatoSalida.DisplayMember = "Text"
        Me.cbFormatoSalida.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbFormatoSalida.DropDownWidth = 400
        Me.cbFormatoSalida.FormattingEnabled = True
        Me.cbFormatoSalida.ItemHeight = 14
        Me.cbFormatoSalida.Location = New System.Drawing.Point(207, 21)
        Me.cbFormatoSalida.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFormatoSalida.Name = "cbFormatoSalida"
        Me.cbFormatoSalida.Size = New System.Drawing.Size(177, 20)
        Me.cbFormatoSalida.TabIndex = 17
        'LabelX37
        Me.LabelX37.AutoSize = True
        Me.LabelX37.Location = New System.Drawing.Point(8, 27)
        Me.LabelX37.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX37.Name = "LabelX37"
        Me.LabelX37.Size = New System.Drawing.Size(134, 17)
        Me.LabelX37.TabIndex = 16
        Me.LabelX37.Text = "Formato archivo salida"
        'iiMinutosDuplicado
        Me.iiMinutosDuplicado.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiMinutosDuplicado.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiMinutosDuplicado.Location = New System.Drawing.Point(207, 46)
        Me.iiMinutosDuplicado.Margin = New System.Windows.Forms.Padding(4)
        Me.iiMinutosDuplicado.MaxValue = 10
        Me.iiMinutosDuplicado.MinValue = 0
        Me.iiMinutosDuplicado.Name = "iiMinutosDuplicado"
        Me.iiMinutosDuplicado.ShowUpDown = True
        Me.iiMinutosDuplicado.Size = New System.Drawing.Size(93, 22)
        Me.iiMinutosDuplicado.TabIndex = 15
        'LabelX19
        Me.LabelX19.AutoSize = True
        Me.LabelX19.Location = New System.Drawing.Point(8, 51)
        Me.LabelX19.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(166, 17)
        Me.LabelX19.TabIndex = 11
        Me.LabelX19.Text = "Minutos fichadas duplicadas"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.txtUsuarioFTP)
        Me.GroupBox1.Controls.Add(Me.txtServerFTP)
        Me.GroupBox1.Controls.Add(Me.txtClaveFTP)
        Me.GroupBox1.Controls.Add(Me.lblClaveFTP)
        Me.GroupBox1.Controls.Add(Me.LabelX30)
        Me.GroupBox1.Controls.Add(Me.LabelX31)
        Me.GroupBox1.Controls.Add(Me.lblPuertoFTP)
        Me.GroupBox1.Controls.Add(Me.txtPuertoFTP)
        Me.GroupBox1.Controls.Add(Me.chkFTP)
        Me.GroupBox1.Location = New System.Drawing.Point(620, 59)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(399, 161)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Envio de fichadas via FTP"
        'txtUsuarioFTP
        Me.txtUsuarioFTP.Border.Class = "TextBoxBorder"
        Me.txtUsuarioFTP.Location = New System.Drawing.Point(116, 103)
        Me.txtUsuarioFTP.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUsuarioFTP.Name = "txtUsuarioFTP"
        Me.txtUsuarioFTP.Size = New System.Drawing.Size(267, 22)
        Me.txtUsuarioFTP.TabIndex = 12
        'txtServerFTP
        Me.txtServerFTP.Border.Class = "TextBoxBorder"
        Me.txtServerFTP.Location = New System.Drawing.Point(115, 48)
        Me.txtServerFTP.Margin = New System.Windows.Forms.Padding(4)
        Me.txtServerFTP.Name = "txtServerFTP"
        Me.txtServerFTP.Size = New System.Drawing.Size(268, 22)
        Me.txtServerFTP.TabIndex = 10
        'txtClaveFTP
        Me.txtClaveFTP.Border.Class = "TextBoxBorder"
        Me.txtClaveFTP.Location = New System.Drawing.Point(116, 130)
        Me.txtClaveFTP.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClaveFTP.Name = "txtClaveFTP"
        Me.txtClaveFTP.Size = New System.Drawing.Size(267, 22)
        Me.txtClaveFTP.TabIndex = 13
        Me.txtClaveFTP.UseSystemPasswordChar = True
        'lblClaveFTP
        Me.lblClaveFTP.AutoSize = True
        Me.lblClaveFTP.Location = New System.Drawing.Point(13, 134)
        Me.lblClaveFTP.Margin = New System.Windows.Forms.Padding(4)
        Me.lblClaveFTP.Name = "lblClaveFTP"
        Me.lblClaveFTP.Size = New System.Drawing.Size(64, 17)
        Me.lblClaveFTP.TabIndex = 2
        Me.lblClaveFTP.Text = "Clave FTP"
        'LabelX30
        Me.LabelX30.AutoSize = True
        Me.LabelX30.Location = New System.Drawing.Point(15, 111)
        Me.LabelX30.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(75, 17)
        Me.LabelX30.TabIndex = 0
        Me.LabelX30.Text = "Usuario FTP"
        'LabelX31
        Me.LabelX31.AutoSize = True
        Me.LabelX31.Location = New System.Drawing.Point(13, 55)
        Me.LabelX31.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX31.Name = "LabelX31"
        Me.LabelX31.Size = New System.Drawing.Size(79, 17)
        Me.LabelX31.TabIndex = 7
        Me.LabelX31.Text = "Servidor FTP"
        'lblPuertoFTP
        Me.lblPuertoFTP.Location = New System.Drawing.Point(13, 84)
        Me.lblPuertoFTP.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPuertoFTP.Name = "lblPuertoFTP"
        Me.lblPuertoFTP.Size = New System.Drawing.Size(76, 18)
        Me.lblPuertoFTP.TabIndex = 6
        Me.lblPuertoFTP.Text = "Puerto FTP"
        'txtPuertoFTP
        Me.txtPuertoFTP.Border.Class = "TextBoxBorder"
        Me.txtPuertoFTP.Location = New System.Drawing.Point(115, 76)
        Me.txtPuertoFTP.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPuertoFTP.Name = "txtPuertoFTP"
        Me.txtPuertoFTP.Size = New System.Drawing.Size(268, 22)
        Me.txtPuertoFTP.TabIndex = 11
        'chkFTP
        Me.chkFTP.Location = New System.Drawing.Point(16, 20)
        Me.chkFTP.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFTP.Name = "chkFTP"
        Me.chkFTP.Size = New System.Drawing.Size(189, 28)
        Me.chkFTP.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkFTP.TabIndex = 9
        Me.chkFTP.Text = "Activar envio FTP"
        'LabelX29
        Me.LabelX29.AutoSize = True
        Me.LabelX29.Location = New System.Drawing.Point(636, 24)
        Me.LabelX29.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(52, 17)
        Me.LabelX29.TabIndex = 14
        Me.LabelX29.Text = "Estacion"
        'cbEstaciones
        Me.cbEstaciones.DisplayMember = "Text"
        Me.cbEstaciones.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbEstaciones.FormattingEnabled = True
        Me.cbEstaciones.ItemHeight = 14
        Me.cbEstaciones.Location = New System.Drawing.Point(699, 19)
        Me.cbEstaciones.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEstaciones.Name = "cbEstaciones"
        Me.cbEstaciones.Size = New System.Drawing.Size(320, 20)
        Me.cbEstaciones.TabIndex = 1
        'grpOtrasOopciones
        Me.grpOtrasOopciones.Controls.Add(Me.ButtonX1)
        Me.grpOtrasOopciones.Controls.Add(Me.txtArchivo)
        Me.grpOtrasOopciones.Controls.Add(Me.LabelX17)
        Me.grpOtrasOopciones.Controls.Add(Me.cbFormato)
        Me.grpOtrasOopciones.Controls.Add(Me.LabelX18)
        Me.grpOtrasOopciones.Location = New System.Drawing.Point(204, 383)
        Me.grpOtrasOopciones.Margin = New System.Windows.Forms.Padding(4)
        Me.grpOtrasOopciones.Name = "grpOtrasOopciones"
        Me.grpOtrasOopciones.Padding = New System.Windows.Forms.Padding(4)
        Me.grpOtrasOopciones.Size = New System.Drawing.Size(664, 84)
        Me.grpOtrasOopciones.TabIndex = 12
        Me.grpOtrasOopciones.TabStop = False
        Me.grpOtrasOopciones.Text = "Lectura de fichadas desde archivos ASCII"
        'ButtonX1
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(620, 28)
        Me.ButtonX1.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(29, 22)
        Me.ButtonX1.TabIndex = 17
        Me.ButtonX1.Text = ". . ."
        'txtArchivo
        Me.txtArchivo.Border.Class = "TextBoxBorder"
        Me.txtArchivo.Location = New System.Drawing.Point(160, 23)
        Me.txtArchivo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtArchivo.Name = "txtArchivo"
        Me.txtArchivo.Size = New System.Drawing.Size(452, 22)
        Me.txtArchivo.TabIndex = 16
        'LabelX17
        Me.LabelX17.AutoSize = True
        Me.LabelX17.Location = New System.Drawing.Point(21, 57)
        Me.LabelX17.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(93, 17)
        Me.LabelX17.TabIndex = 8
        Me.LabelX17.Text = "Formato lectura"
        'cbFormato
        Me.cbFormato.DisplayMember = "Text"
        Me.cbFormato.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbFormato.DropDownWidth = 400
        Me.cbFormato.FormattingEnabled = True
        Me.cbFormato.ItemHeight = 14
        Me.cbFormato.Location = New System.Drawing.Point(159, 50)
        Me.cbFormato.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFormato.Name = "cbFormato"
        Me.cbFormato.Size = New System.Drawing.Size(160, 20)
        Me.cbFormato.TabIndex = 18
        'LabelX18
        Me.LabelX18.AutoSize = True
        Me.LabelX18.Location = New System.Drawing.Point(19, 30)
        Me.LabelX18.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(119, 17)
        Me.LabelX18.TabIndex = 6
        Me.LabelX18.Text = "Leer fichadas desde"
        'bntComunicacionGrabar
        Me.bntComunicacionGrabar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bntComunicacionGrabar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.bntComunicacionGrabar.Image = My.Resources.Resources.grabar4
        Me.bntComunicacionGrabar.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.bntComunicacionGrabar.Location = New System.Drawing.Point(904, 416)
        Me.bntComunicacionGrabar.Margin = New System.Windows.Forms.Padding(4)
        Me.bntComunicacionGrabar.Name = "bntComunicacionGrabar"
        Me.bntComunicacionGrabar.Size = New System.Drawing.Size(108, 47)
        Me.bntComunicacionGrabar.TabIndex = 11
        Me.bntComunicacionGrabar.Text = "Grabar"
        'ReflectionImage3
        Me.ReflectionImage3.BackColor = System.Drawing.SystemColors.Control
        Me.ReflectionImage3.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage3.Image = My.Resources.Resources.comunicacion3
        Me.ReflectionImage3.Location = New System.Drawing.Point(49, 59)
        Me.ReflectionImage3.Margin = New System.Windows.Forms.Padding(4)
        Me.ReflectionImage3.Name = "ReflectionImage3"
        Me.ReflectionImage3.Size = New System.Drawing.Size(127, 192)
        Me.ReflectionImage3.TabIndex = 3
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label5.Location = New System.Drawing.Point(54, 18)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(280, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "COMUNICACION DEL SISTEMA"
        'grpCfgComunicacion
        Me.grpCfgComunicacion.Controls.Add(Me.chkModoAgente)
        Me.grpCfgComunicacion.Controls.Add(Me.chkCerrar)
        Me.grpCfgComunicacion.Controls.Add(Me.txtFrecuenciaCantidad)
        Me.grpCfgComunicacion.Controls.Add(Me.cbFrecuenciaTipo)
        Me.grpCfgComunicacion.Controls.Add(Me.txtInicio)
        Me.grpCfgComunicacion.Controls.Add(Me.optActualizarFechaHora)
        Me.grpCfgComunicacion.Controls.Add(Me.optBorrarRegistracionees)
        Me.grpCfgComunicacion.Controls.Add(Me.LabelX3)
        Me.grpCfgComunicacion.Controls.Add(Me.LabelX2)
        Me.grpCfgComunicacion.Controls.Add(Me.LabelX1)
        Me.grpCfgComunicacion.Controls.Add(Me.txtFin)
        Me.grpCfgComunicacion.Controls.Add(Me.optIniciarAutomatico)
        Me.grpCfgComunicacion.Location = New System.Drawing.Point(204, 59)
        Me.grpCfgComunicacion.Margin = New System.Windows.Forms.Padding(4)
        Me.grpCfgComunicacion.Name = "grpCfgComunicacion"
        Me.grpCfgComunicacion.Padding = New System.Windows.Forms.Padding(4)
        Me.grpCfgComunicacion.Size = New System.Drawing.Size(397, 218)
        Me.grpCfgComunicacion.TabIndex = 0
        Me.grpCfgComunicacion.TabStop = False
        Me.grpCfgComunicacion.Text = "Parametros para la comunicacion automatica"
        'chkModoAgente
        Me.chkModoAgente.Location = New System.Drawing.Point(32, 18)
        Me.chkModoAgente.Margin = New System.Windows.Forms.Padding(4)
        Me.chkModoAgente.Name = "chkModoAgente"
        Me.chkModoAgente.Size = New System.Drawing.Size(192, 29)
        Me.chkModoAgente.TabIndex = 18
        Me.chkModoAgente.Text = "Iniciar en modo agente"
        'chkCerrar
        Me.chkCerrar.Location = New System.Drawing.Point(28, 185)
        Me.chkCerrar.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCerrar.Name = "chkCerrar"
        Me.chkCerrar.Size = New System.Drawing.Size(251, 22)
        Me.chkCerrar.TabIndex = 19
        Me.chkCerrar.Text = "Salir al terminar"
        'txtFrecuenciaCantidad
        Me.txtFrecuenciaCantidad.Border.Class = "TextBoxBorder"
        Me.txtFrecuenciaCantidad.Location = New System.Drawing.Point(151, 114)
        Me.txtFrecuenciaCantidad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFrecuenciaCantidad.Name = "txtFrecuenciaCantidad"
        Me.txtFrecuenciaCantidad.Size = New System.Drawing.Size(42, 22)
        Me.txtFrecuenciaCantidad.TabIndex = 5
        'cbFrecuenciaTipo
        Me.cbFrecuenciaTipo.DisplayMember = "Text"
        Me.cbFrecuenciaTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbFrecuenciaTipo.FormattingEnabled = True
        Me.cbFrecuenciaTipo.ItemHeight = 14
        Me.cbFrecuenciaTipo.Location = New System.Drawing.Point(195, 114)
        Me.cbFrecuenciaTipo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFrecuenciaTipo.Name = "cbFrecuenciaTipo"
        Me.cbFrecuenciaTipo.Size = New System.Drawing.Size(96, 20)
        Me.cbFrecuenciaTipo.TabIndex = 6
        'txtInicio
        Me.txtInicio.Border.Class = "TextBoxBorder"
        Me.txtInicio.Location = New System.Drawing.Point(152, 66)
        Me.txtInicio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInicio.Name = "txtInicio"
        Me.txtInicio.Size = New System.Drawing.Size(72, 22)
        Me.txtInicio.TabIndex = 3
        'optActualizarFechaHora
        Me.optActualizarFechaHora.Location = New System.Drawing.Point(28, 166)
        Me.optActualizarFechaHora.Margin = New System.Windows.Forms.Padding(4)
        Me.optActualizarFechaHora.Name = "optActualizarFechaHora"
        Me.optActualizarFechaHora.Size = New System.Drawing.Size(188, 20)
        Me.optActualizarFechaHora.TabIndex = 8
        Me.optActualizarFechaHora.Text = "Actualizar fecha y hora"
        'optBorrarRegistracionees
        Me.optBorrarRegistracionees.Location = New System.Drawing.Point(28, 145)
        Me.optBorrarRegistracionees.Margin = New System.Windows.Forms.Padding(4)
        Me.optBorrarRegistracionees.Name = "optBorrarRegistracionees"
        Me.optBorrarRegistracionees.Size = New System.Drawing.Size(187, 22)
        Me.optBorrarRegistracionees.TabIndex = 7
        Me.optBorrarRegistracionees.Text = "Borrar registraciones"
        'LabelX3
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(52, 119)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(67, 17)
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Text = "Frecuencia"
        'LabelX2
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(52, 72)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(82, 17)
        Me.LabelX2.TabIndex = 7
        Me.LabelX2.Text = "Hora de inicio"
        'LabelX1
        Me.LabelX1.Location = New System.Drawing.Point(52, 94)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(76, 18)
        Me.LabelX1.TabIndex = 6
        Me.LabelX1.Text = "Hora de fin"
        'txtFin
        Me.txtFin.Border.Class = "TextBoxBorder"
        Me.txtFin.Location = New System.Drawing.Point(152, 90)
        Me.txtFin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFin.Name = "txtFin"
        Me.txtFin.Size = New System.Drawing.Size(72, 22)
        Me.txtFin.TabIndex = 4
        'optIniciarAutomatico
        Me.optIniciarAutomatico.Location = New System.Drawing.Point(30, 44)
        Me.optIniciarAutomatico.Margin = New System.Windows.Forms.Padding(4)
        Me.optIniciarAutomatico.Name = "optIniciarAutomatico"
        Me.optIniciarAutomatico.Size = New System.Drawing.Size(305, 23)
        Me.optIniciarAutomatico.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.optIniciarAutomatico.TabIndex = 2
        Me.optIniciarAutomatico.Text = "Iniciar comunicacion automaticamente"
        'panelSistemaCFG
        Me.panelSistemaCFG.BackColor = System.Drawing.SystemColors.Control
        Me.panelSistemaCFG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelSistemaCFG.Controls.Add(Me.LabelX45)
        Me.panelSistemaCFG.Controls.Add(Me.txtFotos)
        Me.panelSistemaCFG.Controls.Add(Me.btnBuscarFotos)
        Me.panelSistemaCFG.Controls.Add(Me.LabelX44)
        Me.panelSistemaCFG.Controls.Add(Me.cbCamarasFotoCFG)
        Me.panelSistemaCFG.Controls.Add(Me.LabelX43)
        Me.panelSistemaCFG.Controls.Add(Me.cbCamarasCFG)
        Me.panelSistemaCFG.Controls.Add(Me.gbSMTP)
        Me.panelSistemaCFG.Controls.Add(Me.chkSincronizarAtt)
        Me.panelSistemaCFG.Controls.Add(Me.btnBuscarBDAtt)
        Me.panelSistemaCFG.Controls.Add(Me.chkWebCam)
        Me.panelSistemaCFG.Controls.Add(Me.txtBDAtt)
        Me.panelSistemaCFG.Controls.Add(Me.btnGrabarCFGSistema)
        Me.panelSistemaCFG.Controls.Add(Me.ReflectionImage1)
        Me.panelSistemaCFG.Controls.Add(Me.grupoEmpresa)
        Me.panelSistemaCFG.Controls.Add(Me.grupoBDCronosXXI)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
