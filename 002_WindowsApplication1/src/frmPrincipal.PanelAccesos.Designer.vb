Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.ReflectionImage5.Location = New System.Drawing.Point(45, 69)
        Me.ReflectionImage5.Margin = New System.Windows.Forms.Padding(4)
        Me.ReflectionImage5.Name = "ReflectionImage5"
        Me.ReflectionImage5.Size = New System.Drawing.Size(145, 196)
        Me.ReflectionImage5.TabIndex = 3
        '
        'lblTituloProcesos
        '
        Me.lblTituloProcesos.AutoSize = true
        Me.lblTituloProcesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloProcesos.Location = New System.Drawing.Point(45, 33)
        Me.lblTituloProcesos.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTituloProcesos.Name = "lblTituloProcesos"
        Me.lblTituloProcesos.Size = New System.Drawing.Size(395, 21)
        Me.lblTituloProcesos.TabIndex = 0
        Me.lblTituloProcesos.Text = "PARAMETROS Y TAREAS DE PROCESAMIENTO"
        '
        'grupoOperacionesAsistencia
        '
        Me.grupoOperacionesAsistencia.Controls.Add(Me.lblRestablecerProceso)
        Me.grupoOperacionesAsistencia.Controls.Add(Me.btnLeerArchivo)
        Me.grupoOperacionesAsistencia.Controls.Add(Me.btnProcesar)
        Me.grupoOperacionesAsistencia.Controls.Add(Me.GroupBox6)
        Me.grupoOperacionesAsistencia.Location = New System.Drawing.Point(204, 70)
        Me.grupoOperacionesAsistencia.Margin = New System.Windows.Forms.Padding(4)
        Me.grupoOperacionesAsistencia.Name = "grupoOperacionesAsistencia"
        Me.grupoOperacionesAsistencia.Padding = New System.Windows.Forms.Padding(4)
        Me.grupoOperacionesAsistencia.Size = New System.Drawing.Size(363, 406)
        Me.grupoOperacionesAsistencia.TabIndex = 2
        Me.grupoOperacionesAsistencia.TabStop = false
        Me.grupoOperacionesAsistencia.Text = "Operaciones"
        '
        'lblRestablecerProceso
        '
        Me.lblRestablecerProceso.AutoSize = true
        Me.lblRestablecerProceso.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRestablecerProceso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestablecerProceso.ForeColor = System.Drawing.Color.Blue
        Me.lblRestablecerProceso.Location = New System.Drawing.Point(87, 82)
        Me.lblRestablecerProceso.Margin = New System.Windows.Forms.Padding(4)
        Me.lblRestablecerProceso.Name = "lblRestablecerProceso"
        Me.lblRestablecerProceso.Size = New System.Drawing.Size(196, 18)
        Me.lblRestablecerProceso.TabIndex = 8
        Me.lblRestablecerProceso.Text = "Restablecer estado del proceso"
        '
        'btnLeerArchivo
        '
        Me.btnLeerArchivo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnLeerArchivo.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnLeerArchivo.Image = My.Resources.Resources.reporte1
        Me.btnLeerArchivo.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnLeerArchivo.Location = New System.Drawing.Point(189, 22)
        Me.btnLeerArchivo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLeerArchivo.Name = "btnLeerArchivo"
        Me.btnLeerArchivo.Size = New System.Drawing.Size(131, 47)
        Me.btnLeerArchivo.TabIndex = 1
        Me.btnLeerArchivo.Text = "Leer Archivo"
        Me.btnLeerArchivo.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'btnProcesar
        '
        Me.btnProcesar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnProcesar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnProcesar.Image = My.Resources.Resources.engranajes
        Me.btnProcesar.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnProcesar.Location = New System.Drawing.Point(20, 22)
        Me.btnProcesar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(131, 47)
        Me.btnProcesar.TabIndex = 0
        Me.btnProcesar.Text = "Procesar"
        Me.btnProcesar.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.dtiReprocesarHasta)
        Me.GroupBox6.Controls.Add(Me.dtiReprocesarDesde)
        Me.GroupBox6.Controls.Add(Me.lblPersonasReproceso)
        Me.GroupBox6.Controls.Add(Me.chkFeriado)
        Me.GroupBox6.Controls.Add(Me.chkProcesarCero)
        Me.GroupBox6.Controls.Add(Me.chkFichadasMMD)
        Me.GroupBox6.Controls.Add(Me.btnReprocesar)
        Me.GroupBox6.Controls.Add(Me.chkJustificacionesMMD)
        Me.GroupBox6.Controls.Add(Me.chkHorarioMMD)
        Me.GroupBox6.Controls.Add(Me.LabelX24)
        Me.GroupBox6.Controls.Add(Me.LabelX25)
        Me.GroupBox6.Location = New System.Drawing.Point(17, 112)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(300, 283)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = false
        Me.GroupBox6.Text = "Reprocesar"
        '
        'dtiReprocesarHasta
        '
        Me.dtiReprocesarHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtiReprocesarHasta.Location = New System.Drawing.Point(106, 109)
        Me.dtiReprocesarHasta.Name = "dtiReprocesarHasta"
        Me.dtiReprocesarHasta.Size = New System.Drawing.Size(149, 22)
        Me.dtiReprocesarHasta.TabIndex = 16
        '
        'dtiReprocesarDesde
        '
        Me.dtiReprocesarDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtiReprocesarDesde.Location = New System.Drawing.Point(106, 84)
        Me.dtiReprocesarDesde.Name = "dtiReprocesarDesde"
        Me.dtiReprocesarDesde.Size = New System.Drawing.Size(147, 22)
        Me.dtiReprocesarDesde.TabIndex = 15
        '
        'lblPersonasReproceso
        '
        Me.lblPersonasReproceso.AutoSize = true
        Me.lblPersonasReproceso.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPersonasReproceso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPersonasReproceso.ForeColor = System.Drawing.Color.Blue
        Me.lblPersonasReproceso.Location = New System.Drawing.Point(76, 260)
        Me.lblPersonasReproceso.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPersonasReproceso.Name = "lblPersonasReproceso"
        Me.lblPersonasReproceso.Size = New System.Drawing.Size(147, 18)
        Me.lblPersonasReproceso.TabIndex = 12
        Me.lblPersonasReproceso.Text = "Personas del reproceso"
        Me.lblPersonasReproceso.Visible = false
        '
        'chkFeriado
        '
        Me.chkFeriado.AutoSize = true
        Me.chkFeriado.Location = New System.Drawing.Point(52, 217)
        Me.chkFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFeriado.Name = "chkFeriado"
        Me.chkFeriado.Size = New System.Drawing.Size(166, 17)
        Me.chkFeriado.TabIndex = 11
        Me.chkFeriado.Text = "Mantener Feriados MMD"
        '
        'chkProcesarCero
        '
        Me.chkProcesarCero.AutoSize = true
        Me.chkProcesarCero.Location = New System.Drawing.Point(52, 143)
        Me.chkProcesarCero.Margin = New System.Windows.Forms.Padding(4)
        Me.chkProcesarCero.Name = "chkProcesarCero"
        Me.chkProcesarCero.Size = New System.Drawing.Size(152, 17)
        Me.chkProcesarCero.TabIndex = 10
        Me.chkProcesarCero.Text = "Como proceso original"
        '
        'chkFichadasMMD
        '
        Me.chkFichadasMMD.AutoSize = true
        Me.chkFichadasMMD.Location = New System.Drawing.Point(52, 191)
        Me.chkFichadasMMD.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFichadasMMD.Name = "chkFichadasMMD"
        Me.chkFichadasMMD.Size = New System.Drawing.Size(168, 17)
        Me.chkFichadasMMD.TabIndex = 9
        Me.chkFichadasMMD.Text = "Mantener Fichadas MMD"
        '
        'btnReprocesar
        '
        Me.btnReprocesar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnReprocesar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnReprocesar.Image = My.Resources.Resources.reproceso
        Me.btnReprocesar.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnReprocesar.Location = New System.Drawing.Point(70, 21)
        Me.btnReprocesar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnReprocesar.Name = "btnReprocesar"
        Me.btnReprocesar.Size = New System.Drawing.Size(152, 46)
        Me.btnReprocesar.TabIndex = 2
        Me.btnReprocesar.Text = "Reprocesar"
        '
        'chkJustificacionesMMD
        '
        Me.chkJustificacionesMMD.AutoSize = true
        Me.chkJustificacionesMMD.Location = New System.Drawing.Point(52, 241)
        Me.chkJustificacionesMMD.Margin = New System.Windows.Forms.Padding(4)
        Me.chkJustificacionesMMD.Name = "chkJustificacionesMMD"
        Me.chkJustificacionesMMD.Size = New System.Drawing.Size(200, 17)
        Me.chkJustificacionesMMD.TabIndex = 8
        Me.chkJustificacionesMMD.Text = "Mantener Justificaciones MMD"
        '
        'chkHorarioMMD
        '
        Me.chkHorarioMMD.AutoSize = true
        Me.chkHorarioMMD.Location = New System.Drawing.Point(52, 166)
        Me.chkHorarioMMD.Margin = New System.Windows.Forms.Padding(4)
        Me.chkHorarioMMD.Name = "chkHorarioMMD"
        Me.chkHorarioMMD.Size = New System.Drawing.Size(158, 17)
        Me.chkHorarioMMD.TabIndex = 7
        Me.chkHorarioMMD.Text = "Mantener Horario MMD"
        '
        'LabelX24
        '
        Me.LabelX24.AutoSize = true
        Me.LabelX24.Location = New System.Drawing.Point(42, 89)
        Me.LabelX24.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(40, 17)
        Me.LabelX24.TabIndex = 3
        Me.LabelX24.Text = "Desde"
        '
        'LabelX25
        '
        Me.LabelX25.AutoSize = true
        Me.LabelX25.Location = New System.Drawing.Point(42, 108)
        Me.LabelX25.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(36, 17)
        Me.LabelX25.TabIndex = 4
        Me.LabelX25.Text = "Hasta"
        '
        'TimerComunicacion
        '
        Me.TimerComunicacion.Interval = 15000
        '
        'panelMonitoreo
        '
        Me.panelMonitoreo.Controls.Add(Me.lblComProximaEjecucion)
        Me.panelMonitoreo.Controls.Add(Me.lblFrecuencia)
        Me.panelMonitoreo.Controls.Add(Me.lblFin)
        Me.panelMonitoreo.Controls.Add(Me.lblInicio)
        Me.panelMonitoreo.Controls.Add(Me.ReflectionLabel1)
        Me.panelMonitoreo.Controls.Add(Me.ToolStrip2)
        Me.panelMonitoreo.Controls.Add(Me.lvComunicacion)
        Me.panelMonitoreo.Location = New System.Drawing.Point(287, 108)
        Me.panelMonitoreo.Margin = New System.Windows.Forms.Padding(4)
        Me.panelMonitoreo.Name = "panelMonitoreo"
        Me.panelMonitoreo.Size = New System.Drawing.Size(950, 486)
        Me.panelMonitoreo.TabIndex = 17
        Me.panelMonitoreo.Visible = false
        '
        'lblComProximaEjecucion
        '
        Me.lblComProximaEjecucion.AutoSize = true
        Me.lblComProximaEjecucion.Location = New System.Drawing.Point(741, 55)
        Me.lblComProximaEjecucion.Margin = New System.Windows.Forms.Padding(4)
        Me.lblComProximaEjecucion.Name = "lblComProximaEjecucion"
        Me.lblComProximaEjecucion.Size = New System.Drawing.Size(114, 17)
        Me.lblComProximaEjecucion.TabIndex = 16
        Me.lblComProximaEjecucion.Text = "Proxima Ejecucion:"
        '
        'lblFrecuencia
        '
        Me.lblFrecuencia.AutoSize = true
        Me.lblFrecuencia.Location = New System.Drawing.Point(741, 39)
        Me.lblFrecuencia.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFrecuencia.Name = "lblFrecuencia"
        Me.lblFrecuencia.Size = New System.Drawing.Size(78, 17)
        Me.lblFrecuencia.TabIndex = 15
        Me.lblFrecuencia.Text = "Frecuencia: "
        '
        'lblFin
        '
        Me.lblFin.AutoSize = true
        Me.lblFin.Location = New System.Drawing.Point(741, 22)
        Me.lblFin.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFin.Name = "lblFin"
        Me.lblFin.Size = New System.Drawing.Size(24, 17)
        Me.lblFin.TabIndex = 14
        Me.lblFin.Text = "Fin:"
        '
        'lblInicio
        '
        Me.lblInicio.AutoSize = true
        Me.lblInicio.Location = New System.Drawing.Point(741, 5)
        Me.lblInicio.Margin = New System.Windows.Forms.Padding(4)
        Me.lblInicio.Name = "lblInicio"
        Me.lblInicio.Size = New System.Drawing.Size(37, 17)
        Me.lblInicio.TabIndex = 13
        Me.lblInicio.Text = "Inicio:"
        '
        'ReflectionLabel1
        '
        Me.ReflectionLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReflectionLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ReflectionLabel1.Location = New System.Drawing.Point(16, 11)
        Me.ReflectionLabel1.Margin = New System.Windows.Forms.Padding(4)
        Me.ReflectionLabel1.Name = "ReflectionLabel1"
        Me.ReflectionLabel1.Size = New System.Drawing.Size(287, 44)
        Me.ReflectionLabel1.TabIndex = 2
        Me.ReflectionLabel1.Text = "Monitor de comunicacion"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = false
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnIniciar, Me.btnDetener, Me.btnCerrar})
        Me.ToolStrip2.Location = New System.Drawing.Point(313, 4)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(404, 63)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnIniciar
        '
        Me.btnIniciar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIniciar.Image = My.Resources.Resources.iniciar1
        Me.btnIniciar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIniciar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnIniciar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnIniciar.Name = "btnIniciar"
        Me.btnIniciar.Size = New System.Drawing.Size(97, 60)
        Me.btnIniciar.Text = "Iniciar"
        '
        'btnDetener
        '
        Me.btnDetener.Image = My.Resources.Resources.Detener
        Me.btnDetener.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDetener.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDetener.Name = "btnDetener"
        Me.btnDetener.Size = New System.Drawing.Size(110, 60)
        Me.btnDetener.Text = "Detener"
        '
        'btnCerrar
        '
        Me.btnCerrar.Image = My.Resources.Resources.Salis4
        Me.btnCerrar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCerrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(95, 60)
        Me.btnCerrar.Text = "Cerrar"
        '
        'lvComunicacion
        '
        Me.lvComunicacion.Border.Class = "ListViewBorder"
        Me.lvComunicacion.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cFecha, Me.cReloj, Me.cOperacion, Me.cDetalle})
        Me.lvComunicacion.ForeColor = System.Drawing.Color.MediumBlue
        Me.lvComunicacion.FullRowSelect = true
        Me.lvComunicacion.Location = New System.Drawing.Point(16, 74)
        Me.lvComunicacion.Margin = New System.Windows.Forms.Padding(4)
        Me.lvComunicacion.Name = "lvComunicacion"
        Me.lvComunicacion.Size = New System.Drawing.Size(1047, 402)
        Me.lvComunicacion.TabIndex = 0
        Me.lvComunicacion.UseCompatibleStateImageBehavior = false
        Me.lvComunicacion.View = System.Windows.Forms.View.Details
        '
        'cFecha
        '
        Me.cFecha.Text = "Fecha"
        Me.cFecha.Width = 136
        '
        'cReloj
        '
        Me.cReloj.Text = "Equipo"
        Me.cReloj.Width = 144
        '
        'cOperacion
        '
        Me.cOperacion.Text = "Operacion"
        Me.cOperacion.Width = 133
        '
        'cDetalle
        '
        Me.cDetalle.Text = "Detalle"
        Me.cDetalle.Width = 351
        '
        'EventLog1
        '
        Me.EventLog1.SynchronizingObject = Me
        '
        'timerProteccion
        '
        Me.timerProteccion.Interval = 10000
        '
        'panelAccesosCFG
        '
        Me.panelAccesosCFG.BackColor = System.Drawing.SystemColors.Control
        Me.panelAccesosCFG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelAccesosCFG.Controls.Add(Me.LabelX46)
        Me.panelAccesosCFG.Controls.Add(Me.txtAccDigitosLegajo)
        Me.panelAccesosCFG.Controls.Add(Me.LabelX42)
        Me.panelAccesosCFG.Controls.Add(Me.cbPerfilVisitas)
        Me.panelAccesosCFG.Controls.Add(Me.GroupBox11)
        Me.panelAccesosCFG.Controls.Add(Me.GroupBox9)
        Me.panelAccesosCFG.Controls.Add(Me.btnGrabarCFG)
        Me.panelAccesosCFG.Controls.Add(Me.GroupBox10)
        Me.panelAccesosCFG.Controls.Add(Me.Label2)
        Me.panelAccesosCFG.Controls.Add(Me.ReflectionImage6)
        Me.panelAccesosCFG.Location = New System.Drawing.Point(287, 106)
        Me.panelAccesosCFG.Margin = New System.Windows.Forms.Padding(4)
        Me.panelAccesosCFG.Name = "panelAccesosCFG"
        Me.panelAccesosCFG.Size = New System.Drawing.Size(1087, 484)
        Me.panelAccesosCFG.TabIndex = 19
        Me.panelAccesosCFG.Visible = false
        '
        'LabelX46
        '
        Me.LabelX46.AutoSize = true
        Me.LabelX46.Location = New System.Drawing.Point(535, 397)
        Me.LabelX46.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX46.Name = "LabelX46"
        Me.LabelX46.Size = New System.Drawing.Size(152, 17)
        Me.LabelX46.TabIndex = 44
        Me.LabelX46.Text = "Cantidad de digitos legajo"
        '
        'txtAccDigitosLegajo
        '
        Me.txtAccDigitosLegajo.Border.Class = "TextBoxBorder"
        Me.txtAccDigitosLegajo.Location = New System.Drawing.Point(704, 393)
        Me.txtAccDigitosLegajo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAccDigitosLegajo.Name = "txtAccDigitosLegajo"
        Me.txtAccDigitosLegajo.Size = New System.Drawing.Size(63, 22)
        Me.txtAccDigitosLegajo.TabIndex = 43
        '
        'LabelX42
        '
        Me.LabelX42.AutoSize = true
        Me.LabelX42.Location = New System.Drawing.Point(538, 344)
        Me.LabelX42.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX42.Name = "LabelX42"
        Me.LabelX42.Size = New System.Drawing.Size(246, 17)
        Me.LabelX42.TabIndex = 42
        Me.LabelX42.Text = "Perfil de acceso por defecto para VISITAS"
        '
        'cbPerfilVisitas
        '
        Me.cbPerfilVisitas.DisplayMember = "Text"
        Me.cbPerfilVisitas.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbPerfilVisitas.FormattingEnabled = true
        Me.cbPerfilVisitas.ItemHeight = 14
        Me.cbPerfilVisitas.Location = New System.Drawing.Point(538, 367)
        Me.cbPerfilVisitas.Margin = New System.Windows.Forms.Padding(4)
        Me.cbPerfilVisitas.Name = "cbPerfilVisitas"
        Me.cbPerfilVisitas.Size = New System.Drawing.Size(270, 20)
        Me.cbPerfilVisitas.TabIndex = 41
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtCantidadETFH)
        Me.GroupBox11.Controls.Add(Me.txtCantidadETSC)
        Me.GroupBox11.Controls.Add(Me.LabelX34)
        Me.GroupBox11.Controls.Add(Me.txtCantidadETRE)
        Me.GroupBox11.Controls.Add(Me.LabelX35)
        Me.GroupBox11.Controls.Add(Me.LabelX36)
        Me.GroupBox11.Location = New System.Drawing.Point(195, 295)
        Me.GroupBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox11.Size = New System.Drawing.Size(312, 153)
        Me.GroupBox11.TabIndex = 14
        Me.GroupBox11.TabStop = false
        Me.GroupBox11.Text = "Cantidad de ocurrencias para generar errores tecnicos"
        '
        'txtCantidadETFH
        '
        Me.txtCantidadETFH.Border.Class = "TextBoxBorder"
        Me.txtCantidadETFH.Location = New System.Drawing.Point(228, 70)
        Me.txtCantidadETFH.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCantidadETFH.Name = "txtCantidadETFH"
        Me.txtCantidadETFH.Size = New System.Drawing.Size(63, 22)
        Me.txtCantidadETFH.TabIndex = 25
        '
        'txtCantidadETSC
        '
        Me.txtCantidadETSC.Border.Class = "TextBoxBorder"
        Me.txtCantidadETSC.Location = New System.Drawing.Point(228, 42)
        Me.txtCantidadETSC.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCantidadETSC.Name = "txtCantidadETSC"
        Me.txtCantidadETSC.Size = New System.Drawing.Size(63, 22)
        Me.txtCantidadETSC.TabIndex = 24
        '
        'LabelX34
        '
        Me.LabelX34.AutoSize = true
        Me.LabelX34.Location = New System.Drawing.Point(16, 102)
        Me.LabelX34.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX34.Name = "LabelX34"
        Me.LabelX34.Size = New System.Drawing.Size(134, 17)
        Me.LabelX34.TabIndex = 6
        Me.LabelX34.Text = "ET Registros Erroneos"
        '
        'txtCantidadETRE
        '
        Me.txtCantidadETRE.Border.Class = "TextBoxBorder"
        Me.txtCantidadETRE.Location = New System.Drawing.Point(228, 98)
        Me.txtCantidadETRE.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCantidadETRE.Name = "txtCantidadETRE"
        Me.txtCantidadETRE.Size = New System.Drawing.Size(63, 22)
        Me.txtCantidadETRE.TabIndex = 5
        '
        'LabelX35
        '
        Me.LabelX35.AutoSize = true
        Me.LabelX35.Location = New System.Drawing.Point(15, 76)
        Me.LabelX35.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX35.Name = "LabelX35"
        Me.LabelX35.Size = New System.Drawing.Size(106, 17)
        Me.LabelX35.TabIndex = 2
        Me.LabelX35.Text = "ET Fuera de Hora"
        '
        'LabelX36
        '
        Me.LabelX36.AutoSize = true
        Me.LabelX36.Location = New System.Drawing.Point(15, 50)
        Me.LabelX36.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX36.Name = "LabelX36"
        Me.LabelX36.Size = New System.Drawing.Size(127, 17)
        Me.LabelX36.TabIndex = 0
        Me.LabelX36.Text = "ET Sin Comunicacion"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkMailVisitado)
        Me.GroupBox9.Controls.Add(Me.txtDestinatario)
        Me.GroupBox9.Controls.Add(Me.txtRemitente)
        Me.GroupBox9.Controls.Add(Me.LabelX33)
        Me.GroupBox9.Controls.Add(Me.lblRemitente)
        Me.GroupBox9.Controls.Add(Me.chkEnvioRE)
        Me.GroupBox9.Controls.Add(Me.chkEnvioFH)
        Me.GroupBox9.Controls.Add(Me.chkEnvioSC)
        Me.GroupBox9.Controls.Add(Me.chkEnvioMail)
        Me.GroupBox9.Location = New System.Drawing.Point(515, 71)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Size = New System.Drawing.Size(547, 242)
        Me.GroupBox9.TabIndex = 11
        Me.GroupBox9.TabStop = false
        Me.GroupBox9.Text = "Opciones para envio de correo electronico"
        '
        'chkMailVisitado
        '
        Me.chkMailVisitado.AutoSize = true
        Me.chkMailVisitado.Location = New System.Drawing.Point(17, 199)
        Me.chkMailVisitado.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMailVisitado.Name = "chkMailVisitado"
        Me.chkMailVisitado.Size = New System.Drawing.Size(189, 17)
        Me.chkMailVisitado.TabIndex = 27
        Me.chkMailVisitado.Text = "Enviar notificacion al visitado"
        '
        'txtDestinatario
        '
        Me.txtDestinatario.Border.Class = "TextBoxBorder"
        Me.txtDestinatario.Location = New System.Drawing.Point(108, 81)
        Me.txtDestinatario.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDestinatario.Name = "txtDestinatario"
        Me.txtDestinatario.Size = New System.Drawing.Size(425, 22)
        Me.txtDestinatario.TabIndex = 24
        '
        'txtRemitente
        '
        Me.txtRemitente.Border.Class = "TextBoxBorder"
        Me.txtRemitente.Location = New System.Drawing.Point(108, 53)
        Me.txtRemitente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRemitente.Name = "txtRemitente"
        Me.txtRemitente.Size = New System.Drawing.Size(425, 22)
        Me.txtRemitente.TabIndex = 23
        '
        'LabelX33
        '
        Me.LabelX33.AutoSize = true
        Me.LabelX33.Location = New System.Drawing.Point(16, 82)
        Me.LabelX33.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.Size = New System.Drawing.Size(72, 17)
        Me.LabelX33.TabIndex = 22
        Me.LabelX33.Text = "Destinatario"
        '
        'lblRemitente
        '
        Me.lblRemitente.AutoSize = true
        Me.lblRemitente.Location = New System.Drawing.Point(16, 57)
        Me.lblRemitente.Margin = New System.Windows.Forms.Padding(4)
        Me.lblRemitente.Name = "lblRemitente"
        Me.lblRemitente.Size = New System.Drawing.Size(62, 17)
        Me.lblRemitente.TabIndex = 20
        Me.lblRemitente.Text = "Remitente"
        '
        'chkEnvioRE
        '
        Me.chkEnvioRE.AutoSize = true
        Me.chkEnvioRE.Location = New System.Drawing.Point(15, 172)
        Me.chkEnvioRE.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEnvioRE.Name = "chkEnvioRE"
        Me.chkEnvioRE.Size = New System.Drawing.Size(230, 17)
        Me.chkEnvioRE.TabIndex = 11
        Me.chkEnvioRE.Text = "Enviar alerta ET Registros Erroneos"
        '
        'chkEnvioFH
        '
        Me.chkEnvioFH.Location = New System.Drawing.Point(15, 145)
        Me.chkEnvioFH.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEnvioFH.Name = "chkEnvioFH"
        Me.chkEnvioFH.Size = New System.Drawing.Size(252, 28)
        Me.chkEnvioFH.TabIndex = 10
        Me.chkEnvioFH.Text = "Enviar alerta ET fuera de hora"
        '
        'chkEnvioSC
        '
        Me.chkEnvioSC.Location = New System.Drawing.Point(13, 121)
        Me.chkEnvioSC.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEnvioSC.Name = "chkEnvioSC"
        Me.chkEnvioSC.Size = New System.Drawing.Size(271, 28)
        Me.chkEnvioSC.TabIndex = 9
        Me.chkEnvioSC.Text = "Enviar alerta ET sin comunicacion"
        '
        'chkEnvioMail
        '
        Me.chkEnvioMail.Location = New System.Drawing.Point(12, 23)
        Me.chkEnvioMail.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEnvioMail.Name = "chkEnvioMail"
        Me.chkEnvioMail.Size = New System.Drawing.Size(209, 28)
        Me.chkEnvioMail.TabIndex = 8
        Me.chkEnvioMail.Text = "Activar envio de mail"
        '
        'btnGrabarCFG
        '
        Me.btnGrabarCFG.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnGrabarCFG.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnGrabarCFG.Image = My.Resources.Resources.grabar4
        Me.btnGrabarCFG.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnGrabarCFG.Location = New System.Drawing.Point(919, 405)
        Me.btnGrabarCFG.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGrabarCFG.Name = "btnGrabarCFG"
        Me.btnGrabarCFG.Size = New System.Drawing.Size(129, 43)
        Me.btnGrabarCFG.TabIndex = 8
        Me.btnGrabarCFG.Text = "&Grabar"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.chkImprimirCredencialVisita)
        Me.GroupBox10.Controls.Add(Me.txtReintentos)
        Me.GroupBox10.Controls.Add(Me.lblReintentos)
        Me.GroupBox10.Controls.Add(Me.chkDuplicadas)
        Me.GroupBox10.Controls.Add(Me.txtTimeOut)
        Me.GroupBox10.Controls.Add(Me.txtDiferenciaHora)
        Me.GroupBox10.Controls.Add(Me.chkFechaHora)
        Me.GroupBox10.Controls.Add(Me.lblFechaHora)
        Me.GroupBox10.Controls.Add(Me.lblTimeOut)
        Me.GroupBox10.Location = New System.Drawing.Point(195, 70)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox10.Size = New System.Drawing.Size(312, 212)
        Me.GroupBox10.TabIndex = 10
        Me.GroupBox10.TabStop = false
        Me.GroupBox10.Text = "Generales"
        '
        'chkImprimirCredencialVisita
        '
        Me.chkImprimirCredencialVisita.AutoSize = true
        Me.chkImprimirCredencialVisita.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkImprimirCredencialVisita.Location = New System.Drawing.Point(13, 182)
        Me.chkImprimirCredencialVisita.Margin = New System.Windows.Forms.Padding(4)
        Me.chkImprimirCredencialVisita.Name = "chkImprimirCredencialVisita"
        Me.chkImprimirCredencialVisita.Size = New System.Drawing.Size(204, 17)
        Me.chkImprimirCredencialVisita.TabIndex = 31
        Me.chkImprimirCredencialVisita.Text = "Imprimir credencial de viista     ."
        '
        'txtReintentos
        '
        Me.txtReintentos.Border.Class = "TextBoxBorder"
        Me.txtReintentos.Location = New System.Drawing.Point(228, 57)
        Me.txtReintentos.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReintentos.Name = "txtReintentos"
        Me.txtReintentos.Size = New System.Drawing.Size(63, 22)
        Me.txtReintentos.TabIndex = 30
        '
        'lblReintentos
        '
        Me.lblReintentos.AutoSize = true
        Me.lblReintentos.Location = New System.Drawing.Point(15, 60)
        Me.lblReintentos.Margin = New System.Windows.Forms.Padding(4)
        Me.lblReintentos.Name = "lblReintentos"
        Me.lblReintentos.Size = New System.Drawing.Size(65, 17)
        Me.lblReintentos.TabIndex = 29
        Me.lblReintentos.Text = "Reintentos"
        '
        'chkDuplicadas
        '
        Me.chkDuplicadas.AutoSize = true
        Me.chkDuplicadas.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkDuplicadas.Location = New System.Drawing.Point(9, 96)
        Me.chkDuplicadas.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDuplicadas.Name = "chkDuplicadas"
        Me.chkDuplicadas.Size = New System.Drawing.Size(207, 17)
        Me.chkDuplicadas.TabIndex = 28
        Me.chkDuplicadas.Text = "Control de fichadas duplicadas ."
        '
        'txtTimeOut
        '
        Me.txtTimeOut.Border.Class = "TextBoxBorder"
        Me.txtTimeOut.Location = New System.Drawing.Point(228, 28)
        Me.txtTimeOut.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTimeOut.Name = "txtTimeOut"
        Me.txtTimeOut.Size = New System.Drawing.Size(63, 22)
        Me.txtTimeOut.TabIndex = 27
        '
        'txtDiferenciaHora
        '
        Me.txtDiferenciaHora.Border.Class = "TextBoxBorder"
        Me.txtDiferenciaHora.Location = New System.Drawing.Point(228, 150)
        Me.txtDiferenciaHora.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDiferenciaHora.Name = "txtDiferenciaHora"
        Me.txtDiferenciaHora.Size = New System.Drawing.Size(63, 22)
        Me.txtDiferenciaHora.TabIndex = 26
        '
        'chkFechaHora
        '
        Me.chkFechaHora.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkFechaHora.Location = New System.Drawing.Point(13, 124)
        Me.chkFechaHora.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFechaHora.Name = "chkFechaHora"
        Me.chkFechaHora.Size = New System.Drawing.Size(235, 18)
        Me.chkFechaHora.TabIndex = 7
        Me.chkFechaHora.Text = "Actualizar Fecha y Hora            ."
        '
        'lblFechaHora
        '
        Me.lblFechaHora.AutoSize = true
        Me.lblFechaHora.Location = New System.Drawing.Point(17, 153)
        Me.lblFechaHora.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFechaHora.Name = "lblFechaHora"
        Me.lblFechaHora.Size = New System.Drawing.Size(136, 17)
        Me.lblFechaHora.TabIndex = 6
        Me.lblFechaHora.Text = "Diferencia fecha y hora"
        '
        'lblTimeOut
        '
        Me.lblTimeOut.AutoSize = true
        Me.lblTimeOut.Location = New System.Drawing.Point(15, 32)
        Me.lblTimeOut.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTimeOut.Name = "lblTimeOut"
        Me.lblTimeOut.Size = New System.Drawing.Size(155, 17)
        Me.lblTimeOut.TabIndex = 0
        Me.lblTimeOut.Text = "TIme out de comunicacion"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(47, 33)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(388, 20)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "PARAMETROS DE CONTROL DE ACCESOS"
        '
        'ReflectionImage6
        '
        Me.ReflectionImage6.BackColor = System.Drawing.Color.Transparent
        Me.ReflectionImage6.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage6.Image = My.Resources.Resources.Agente_Iniciado
        Me.ReflectionImage6.Location = New System.Drawing.Point(39, 68)
        Me.ReflectionImage6.Margin = New System.Windows.Forms.Padding(4)
        Me.ReflectionImage6.Name = "ReflectionImage6"
        Me.ReflectionImage6.Size = New System.Drawing.Size(116, 255)
        Me.ReflectionImage6.TabIndex = 13
        '
        'TimerVencimientos
        '
        Me.TimerVencimientos.Interval = 5000
        '
        'timerSincro
        '
        Me.timerSincro.Interval = 10000
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.j0426626_6
        Me.Panel1.Controls.Add(Me.pbVisitas)
        Me.Panel1.Controls.Add(Me.pbF22net2)
        Me.Panel1.Controls.Add(Me.pbAsisXXI2)
        Me.Panel1.Controls.Add(Me.lbldemo)
        Me.Panel1.Controls.Add(Me.pbChekinXXI)
        Me.Panel1.Controls.Add(Me.pbF22Net)
        Me.Panel1.Controls.Add(Me.pbOpcomXXI)
        Me.Panel1.Controls.Add(Me.pbAsisWP)
        Me.Panel1.Controls.Add(Me.pbAsisXXI)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Location = New System.Drawing.Point(1, 2)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1381, 103)
        Me.Panel1.TabIndex = 0
        '
        'pbVisitas
        '
        Me.pbVisitas.BackColor = System.Drawing.Color.Transparent
        Me.pbVisitas.Image = My.Resources.Resources.visitasXXI2
        Me.pbVisitas.Location = New System.Drawing.Point(1169, 25)
        Me.pbVisitas.Margin = New System.Windows.Forms.Padding(4)
        Me.pbVisitas.Name = "pbVisitas"
        Me.pbVisitas.Size = New System.Drawing.Size(192, 28)
        Me.pbVisitas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbVisitas.TabIndex = 11
        Me.pbVisitas.TabStop = false
        '
        'pbF22net2
        '
        Me.pbF22net2.BackColor = System.Drawing.Color.Transparent
        Me.pbF22net2.Image = My.Resources.Resources.f22net_logo
        Me.pbF22net2.Location = New System.Drawing.Point(619, 53)
        Me.pbF22net2.Margin = New System.Windows.Forms.Padding(4)
        Me.pbF22net2.Name = "pbF22net2"
        Me.pbF22net2.Size = New System.Drawing.Size(185, 33)
        Me.pbF22net2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbF22net2.TabIndex = 10
        Me.pbF22net2.TabStop = false
        Me.pbF22net2.Visible = false
        '
        'pbAsisXXI2
        '
        Me.pbAsisXXI2.BackColor = System.Drawing.Color.Transparent
        Me.pbAsisXXI2.Image = My.Resources.Resources.AsisXXI1
        Me.pbAsisXXI2.Location = New System.Drawing.Point(593, 53)
        Me.pbAsisXXI2.Margin = New System.Windows.Forms.Padding(4)
        Me.pbAsisXXI2.Name = "pbAsisXXI2"
        Me.pbAsisXXI2.Size = New System.Drawing.Size(179, 21)
        Me.pbAsisXXI2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbAsisXXI2.TabIndex = 9
        Me.pbAsisXXI2.TabStop = false
        Me.pbAsisXXI2.Visible = false
        '
        'lbldemo
        '
        Me.lbldemo.AutoSize = true
        Me.lbldemo.BackColor = System.Drawing.Color.Transparent
        Me.lbldemo.Font = New System.Drawing.Font("Book Antiqua", 36!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldemo.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbldemo.Location = New System.Drawing.Point(32, 12)
        Me.lbldemo.Margin = New System.Windows.Forms.Padding(4)
        Me.lbldemo.Name = "lbldemo"
        Me.lbldemo.Size = New System.Drawing.Size(199, 74)
        Me.lbldemo.TabIndex = 7
        Me.lbldemo.Text = "DEMO"
        Me.lbldemo.Visible = false
        '
        'pbChekinXXI
        '
        Me.pbChekinXXI.Image = My.Resources.Resources.ChekinXXI_1
        Me.pbChekinXXI.Location = New System.Drawing.Point(1169, 25)
        Me.pbChekinXXI.Margin = New System.Windows.Forms.Padding(4)
        Me.pbChekinXXI.Name = "pbChekinXXI"
        Me.pbChekinXXI.Size = New System.Drawing.Size(185, 23)
        Me.pbChekinXXI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbChekinXXI.TabIndex = 8
        Me.pbChekinXXI.TabStop = false
        '
        'pbF22Net
        '
        Me.pbF22Net.BackColor = System.Drawing.Color.Transparent
        Me.pbF22Net.Image = My.Resources.Resources.f22net_logo
        Me.pbF22Net.Location = New System.Drawing.Point(1169, 25)
        Me.pbF22Net.Margin = New System.Windows.Forms.Padding(4)
        Me.pbF22Net.Name = "pbF22Net"
        Me.pbF22Net.Size = New System.Drawing.Size(185, 33)
        Me.pbF22Net.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbF22Net.TabIndex = 6
        Me.pbF22Net.TabStop = false
        '
        'pbOpcomXXI
        '
        Me.pbOpcomXXI.BackColor = System.Drawing.Color.Transparent
        Me.pbOpcomXXI.Image = My.Resources.Resources.OpcomXXI_Logo
        Me.pbOpcomXXI.Location = New System.Drawing.Point(1169, 25)
        Me.pbOpcomXXI.Margin = New System.Windows.Forms.Padding(4)
        Me.pbOpcomXXI.Name = "pbOpcomXXI"
        Me.pbOpcomXXI.Size = New System.Drawing.Size(185, 33)
        Me.pbOpcomXXI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbOpcomXXI.TabIndex = 5
        Me.pbOpcomXXI.TabStop = false
        '
        'pbAsisWP
        '
        Me.pbAsisWP.BackColor = System.Drawing.Color.Transparent
        Me.pbAsisWP.Image = My.Resources.Resources.AsisWP
        Me.pbAsisWP.Location = New System.Drawing.Point(1169, 25)
        Me.pbAsisWP.Margin = New System.Windows.Forms.Padding(4)
        Me.pbAsisWP.Name = "pbAsisWP"
        Me.pbAsisWP.Size = New System.Drawing.Size(179, 23)
        Me.pbAsisWP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbAsisWP.TabIndex = 4
        Me.pbAsisWP.TabStop = false
        '
        'pbAsisXXI
        '
        Me.pbAsisXXI.BackColor = System.Drawing.Color.Transparent
        Me.pbAsisXXI.Image = My.Resources.Resources.AsisXXI1
        Me.pbAsisXXI.Location = New System.Drawing.Point(1169, 25)
        Me.pbAsisXXI.Margin = New System.Windows.Forms.Padding(4)
        Me.pbAsisXXI.Name = "pbAsisXXI"
        Me.pbAsisXXI.Size = New System.Drawing.Size(179, 21)
        Me.pbAsisXXI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbAsisXXI.TabIndex = 3
        Me.pbAsisXXI.TabStop = false
        Me.pbAsisXXI.Visible = false
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = true
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 17!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblVersion.Location = New System.Drawing.Point(400, 53)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(4)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(0, 0)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Visible = false
        '
        'timerReportes
        '
        Me.timerReportes.Interval = 60000
        '
        'regSBXPC
        '
        Me.regSBXPC.Enabled = true
        Me.regSBXPC.Location = New System.Drawing.Point(185, 62)
        Me.regSBXPC.Name = "regSBXPC"
        Me.regSBXPC.OcxState = CType(resources.GetObject("regSBXPC.OcxState"),System.Windows.Forms.AxHost.State)
        Me.regSBXPC.Size = New System.Drawing.Size(101, 36)
        Me.regSBXPC.TabIndex = 34
        Me.regSBXPC.Visible = false
        '
        'frmPrincipal
        '
        Me.AcceptButton = Me.btnLogin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = true
        Me.ClientSize = New System.Drawing.Size(1391, 751)
        Me.Controls.Add(Me.explorerBar1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panelProcesos)
        Me.Controls.Add(Me.panelAsistenciaCFG)
        Me.Controls.Add(Me.panelAccesosCFG)
        Me.Controls.Add(Me.panelComunicacionCFG)
        Me.Controls.Add(Me.panelMonitoreo)
        Me.Controls.Add(Me.panelLogin)
        Me.Controls.Add(Me.panelSistemaCFG)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = false
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "d"
        Me.ContextMenuStrip1.ResumeLayout(false)
        Me.panelComunicacionCFG.ResumeLayout(false)
        Me.panelComunicacionCFG.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox8.ResumeLayout(false)
        Me.GroupBox8.PerformLayout
        CType(Me.iiMinutosDuplicado,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.grpOtrasOopciones.ResumeLayout(false)
        Me.grpOtrasOopciones.PerformLayout
        Me.grpCfgComunicacion.ResumeLayout(false)
        Me.grpCfgComunicacion.PerformLayout
        Me.panelSistemaCFG.ResumeLayout(false)
        Me.panelSistemaCFG.PerformLayout
        Me.gbSMTP.ResumeLayout(false)
        Me.gbSMTP.PerformLayout
        Me.grupoEmpresa.ResumeLayout(false)
        Me.grupoEmpresa.PerformLayout
        Me.grupoBDCronosXXI.ResumeLayout(false)
        Me.grupoBDCronosXXI.PerformLayout
        Me.Panel5.ResumeLayout(false)
        Me.Panel5.PerformLayout
        CType(Me.pbProcesando,System.ComponentModel.ISupportInitialize).EndInit
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        CType(Me.explorerBar1,System.ComponentModel.ISupportInitialize).EndInit
        Me.panelLogin.ResumeLayout(false)
        Me.panelLogin.PerformLayout
        Me.panelAsistenciaCFG.ResumeLayout(false)
        Me.panelAsistenciaCFG.PerformLayout
        Me.GroupBox7.ResumeLayout(false)
        Me.GroupBox7.PerformLayout
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.panelProcesos.ResumeLayout(false)
        Me.panelProcesos.PerformLayout
        Me.grupoProcesarAutomatico.ResumeLayout(false)
        Me.grupoProcesarAutomatico.PerformLayout
        Me.grupoOperacionesAsistencia.ResumeLayout(false)
        Me.grupoOperacionesAsistencia.PerformLayout
        Me.GroupBox6.ResumeLayout(false)
        Me.GroupBox6.PerformLayout
        Me.panelMonitoreo.ResumeLayout(false)
        Me.panelMonitoreo.PerformLayout
        Me.ToolStrip2.ResumeLayout(false)
        Me.ToolStrip2.PerformLayout
        CType(Me.EventLog1,System.ComponentModel.ISupportInitialize).EndInit
        Me.panelAccesosCFG.ResumeLayout(false)
        Me.panelAccesosCFG.PerformLayout
        Me.GroupBox11.ResumeLayout(false)
        Me.GroupBox11.PerformLayout
        Me.GroupBox9.ResumeLayout(false)
        Me.GroupBox9.PerformLayout
        Me.GroupBox10.ResumeLayout(false)
        Me.GroupBox10.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        CType(Me.pbVisitas,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pbF22net2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pbAsisXXI2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pbChekinXXI,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pbF22Net,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pbOpcomXXI,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pbAsisWP,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pbAsisXXI,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.regSBXPC,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub

End Class
