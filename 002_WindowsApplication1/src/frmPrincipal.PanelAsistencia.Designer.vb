Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'btnMonitor
        '
        Me.btnMonitor.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnMonitor.Name = "btnMonitor"
        Me.btnMonitor.Text = "Ver la actividad de la comunicacion"
        '
        'ebgPER
        '
        Me.ebgPER.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ebgPER.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgPER.BackStyle.BorderBottomWidth = 1
        Me.ebgPER.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebgPER.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgPER.BackStyle.BorderLeftWidth = 1
        Me.ebgPER.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgPER.BackStyle.BorderRightWidth = 1
        Me.ebgPER.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebgPER.ExpandBackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.ebgPER.ExpandBorderColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ebgPER.Expanded = true
        Me.ebgPER.ExpandForeColor = System.Drawing.Color.White
        Me.ebgPER.ExpandHotBackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.ebgPER.ExpandHotBorderColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ebgPER.ExpandHotForeColor = System.Drawing.Color.White
        Me.ebgPER.Name = "ebgPER"
        Me.ebgPER.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnPersonasGrupos, Me.btnPersonasAbm, Me.btnSincro})
        Me.ebgPER.Text = "Personas"
        '
        '
        '
        Me.ebgPER.TitleHotStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.ebgPER.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ebgPER.TitleHotStyle.CornerDiameter = 3
        Me.ebgPER.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgPER.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgPER.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        '
        '
        '
        Me.ebgPER.TitleStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.ebgPER.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ebgPER.TitleStyle.CornerDiameter = 3
        Me.ebgPER.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgPER.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgPER.TitleStyle.TextColor = System.Drawing.Color.White
        Me.ebgPER.XPSpecialGroup = true
        '
        'btnPersonasGrupos
        '
        Me.btnPersonasGrupos.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnPersonasGrupos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPersonasGrupos.Enabled = false
        Me.btnPersonasGrupos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnPersonasGrupos.HotFontUnderline = true
        Me.btnPersonasGrupos.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnPersonasGrupos.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnPersonasGrupos.Name = "btnPersonasGrupos"
        Me.btnPersonasGrupos.Text = "Agrupaciones y Grupos"
        '
        'btnPersonasAbm
        '
        Me.btnPersonasAbm.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnPersonasAbm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPersonasAbm.Enabled = false
        Me.btnPersonasAbm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnPersonasAbm.HotFontUnderline = true
        Me.btnPersonasAbm.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnPersonasAbm.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnPersonasAbm.Name = "btnPersonasAbm"
        Me.btnPersonasAbm.Text = "Gestion de personas"
        '
        'btnSincro
        '
        Me.btnSincro.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnSincro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSincro.Enabled = false
        Me.btnSincro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSincro.HotFontUnderline = true
        Me.btnSincro.HotForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnSincro.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnSincro.Name = "btnSincro"
        Me.btnSincro.Text = "Sincronizacion"
        '
        'ebgASIS
        '
        Me.ebgASIS.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ebgASIS.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgASIS.BackStyle.BorderBottomWidth = 1
        Me.ebgASIS.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebgASIS.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgASIS.BackStyle.BorderLeftWidth = 1
        Me.ebgASIS.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgASIS.BackStyle.BorderRightWidth = 1
        Me.ebgASIS.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebgASIS.ExpandBackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.ebgASIS.ExpandBorderColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ebgASIS.ExpandForeColor = System.Drawing.Color.White
        Me.ebgASIS.ExpandHotBackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.ebgASIS.ExpandHotBorderColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ebgASIS.ExpandHotForeColor = System.Drawing.Color.White
        Me.ebgASIS.Name = "ebgASIS"
        Me.ebgASIS.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnAsistenciaCfg, Me.btnProcesos, Me.btnConceptos, Me.btnHorariosAbm, Me.btnJustificacionesAbm, Me.btnFeriados, Me.btnCategorias, Me.btnNovedades, Me.btnMMD, Me.btnReportes})
        Me.ebgASIS.Text = "Tiempo y Asistencia"
        '
        '
        '
        Me.ebgASIS.TitleHotStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.ebgASIS.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ebgASIS.TitleHotStyle.CornerDiameter = 3
        Me.ebgASIS.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgASIS.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgASIS.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        '
        '
        '
        Me.ebgASIS.TitleStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.ebgASIS.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ebgASIS.TitleStyle.CornerDiameter = 3
        Me.ebgASIS.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgASIS.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgASIS.TitleStyle.TextColor = System.Drawing.Color.White
        Me.ebgASIS.XPSpecialGroup = true
        '
        'btnAsistenciaCfg
        '
        Me.btnAsistenciaCfg.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAsistenciaCfg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAsistenciaCfg.Enabled = false
        Me.btnAsistenciaCfg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnAsistenciaCfg.HotFontUnderline = true
        Me.btnAsistenciaCfg.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnAsistenciaCfg.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnAsistenciaCfg.Name = "btnAsistenciaCfg"
        Me.btnAsistenciaCfg.Text = "Parametros"
        '
        'btnProcesos
        '
        Me.btnProcesos.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnProcesos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProcesos.Enabled = false
        Me.btnProcesos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnProcesos.HotFontUnderline = true
        Me.btnProcesos.HotForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnProcesos.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnProcesos.Name = "btnProcesos"
        Me.btnProcesos.Text = "Procesos"
        '
        'btnConceptos
        '
        Me.btnConceptos.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnConceptos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConceptos.Enabled = false
        Me.btnConceptos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnConceptos.HotFontUnderline = true
        Me.btnConceptos.HotForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnConceptos.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnConceptos.Name = "btnConceptos"
        Me.btnConceptos.Text = "Edicion de conceptos"
        '
        'btnHorariosAbm
        '
        Me.btnHorariosAbm.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnHorariosAbm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHorariosAbm.Enabled = false
        Me.btnHorariosAbm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnHorariosAbm.HotFontUnderline = true
        Me.btnHorariosAbm.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnHorariosAbm.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnHorariosAbm.Name = "btnHorariosAbm"
        Me.btnHorariosAbm.Text = "ABM Horarios"
        '
        'btnJustificacionesAbm
        '
        Me.btnJustificacionesAbm.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnJustificacionesAbm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJustificacionesAbm.Enabled = false
        Me.btnJustificacionesAbm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnJustificacionesAbm.HotFontUnderline = true
        Me.btnJustificacionesAbm.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnJustificacionesAbm.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnJustificacionesAbm.Name = "btnJustificacionesAbm"
        Me.btnJustificacionesAbm.Text = "ABM Justificaciones"
        '
        'btnFeriados
        '
        Me.btnFeriados.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnFeriados.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFeriados.Enabled = false
        Me.btnFeriados.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnFeriados.HotFontUnderline = true
        Me.btnFeriados.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnFeriados.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnFeriados.Name = "btnFeriados"
        Me.btnFeriados.Text = "ABM Feriados"
        '
        'btnCategorias
        '
        Me.btnCategorias.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnCategorias.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCategorias.Enabled = false
        Me.btnCategorias.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnCategorias.HotFontUnderline = true
        Me.btnCategorias.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnCategorias.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnCategorias.Name = "btnCategorias"
        Me.btnCategorias.Text = "ABM Categorias"
        '
        'btnNovedades
        '
        Me.btnNovedades.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnNovedades.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNovedades.Enabled = false
        Me.btnNovedades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnNovedades.HotFontUnderline = true
        Me.btnNovedades.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnNovedades.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnNovedades.Name = "btnNovedades"
        Me.btnNovedades.Text = "ABM Novedades"
        '
        'btnMMD
        '
        Me.btnMMD.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnMMD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMMD.Enabled = false
        Me.btnMMD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnMMD.HotFontUnderline = true
        Me.btnMMD.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnMMD.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnMMD.Name = "btnMMD"
        Me.btnMMD.Text = "MMD (modificacion manual de datos)"
        '
        'btnReportes
        '
        Me.btnReportes.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnReportes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReportes.Enabled = false
        Me.btnReportes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnReportes.HotFontUnderline = true
        Me.btnReportes.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnReportes.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnReportes.Name = "btnReportes"
        Me.btnReportes.Text = "Reportes"
        '
        'ebgChekinXXI
        '
        Me.ebgChekinXXI.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ebgChekinXXI.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgChekinXXI.BackStyle.BorderBottomWidth = 1
        Me.ebgChekinXXI.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebgChekinXXI.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgChekinXXI.BackStyle.BorderLeftWidth = 1
        Me.ebgChekinXXI.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgChekinXXI.BackStyle.BorderRightWidth = 1
        Me.ebgChekinXXI.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebgChekinXXI.ExpandBackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.ebgChekinXXI.ExpandBorderColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ebgChekinXXI.Expanded = true
        Me.ebgChekinXXI.ExpandForeColor = System.Drawing.Color.White
        Me.ebgChekinXXI.ExpandHotBackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.ebgChekinXXI.ExpandHotBorderColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ebgChekinXXI.ExpandHotForeColor = System.Drawing.Color.White
        Me.ebgChekinXXI.Name = "ebgChekinXXI"
        Me.ebgChekinXXI.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnAccesosCFG, Me.btnAccesosABMHorarios, Me.btnAccesosABMAccesos, Me.btnAccesosABMPerfiles, Me.btnAccesosABMNotificaciones, Me.btnAccesosMonitoreo, Me.btnVisitas, Me.btnOperaciones, Me.btnAccesosReportes})
        Me.ebgChekinXXI.Text = "Control de accesos"
        '
        '
        '
        Me.ebgChekinXXI.TitleHotStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.ebgChekinXXI.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ebgChekinXXI.TitleHotStyle.CornerDiameter = 3
        Me.ebgChekinXXI.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgChekinXXI.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgChekinXXI.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        '
        '
        '
        Me.ebgChekinXXI.TitleStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.ebgChekinXXI.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ebgChekinXXI.TitleStyle.CornerDiameter = 3
        Me.ebgChekinXXI.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgChekinXXI.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgChekinXXI.TitleStyle.TextColor = System.Drawing.Color.White
        Me.ebgChekinXXI.Visible = false
        Me.ebgChekinXXI.XPSpecialGroup = True
        '
        'btnAccesosCFG
        '
        Me.btnAccesosCFG.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAccesosCFG.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAccesosCFG.Enabled = false
        Me.btnAccesosCFG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnAccesosCFG.HotFontUnderline = true
        Me.btnAccesosCFG.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnAccesosCFG.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnAccesosCFG.Name = "btnAccesosCFG"
        Me.btnAccesosCFG.Text = "Parametros"
        '
        'btnAccesosABMHorarios
        '
        Me.btnAccesosABMHorarios.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAccesosABMHorarios.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAccesosABMHorarios.Enabled = false
        Me.btnAccesosABMHorarios.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAccesosABMHorarios.HotFontUnderline = true
        Me.btnAccesosABMHorarios.HotForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnAccesosABMHorarios.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnAccesosABMHorarios.Name = "btnAccesosABMHorarios"
        Me.btnAccesosABMHorarios.Text = "ABM Horarios"
        '
        'btnAccesosABMAccesos
        '
        Me.btnAccesosABMAccesos.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAccesosABMAccesos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAccesosABMAccesos.Enabled = false
        Me.btnAccesosABMAccesos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnAccesosABMAccesos.HotFontUnderline = true
        Me.btnAccesosABMAccesos.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnAccesosABMAccesos.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnAccesosABMAccesos.Name = "btnAccesosABMAccesos"
        Me.btnAccesosABMAccesos.Text = "ABM Accesos"
        '
        'btnAccesosABMPerfiles
        '
        Me.btnAccesosABMPerfiles.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAccesosABMPerfiles.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAccesosABMPerfiles.Enabled = false
        Me.btnAccesosABMPerfiles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnAccesosABMPerfiles.HotFontUnderline = true
        Me.btnAccesosABMPerfiles.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnAccesosABMPerfiles.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnAccesosABMPerfiles.Name = "btnAccesosABMPerfiles"
        Me.btnAccesosABMPerfiles.Text = "ABM Perfiles Accesos"
        '
        'btnAccesosABMNotificaciones
        '
        Me.btnAccesosABMNotificaciones.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAccesosABMNotificaciones.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAccesosABMNotificaciones.Enabled = false
        Me.btnAccesosABMNotificaciones.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnAccesosABMNotificaciones.HotFontUnderline = true
        Me.btnAccesosABMNotificaciones.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnAccesosABMNotificaciones.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnAccesosABMNotificaciones.Name = "btnAccesosABMNotificaciones"
        Me.btnAccesosABMNotificaciones.Text = "ABM Notificaciones"
        '
        'btnAccesosMonitoreo
        '
        Me.btnAccesosMonitoreo.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAccesosMonitoreo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAccesosMonitoreo.Enabled = false
        Me.btnAccesosMonitoreo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAccesosMonitoreo.HotFontUnderline = true
        Me.btnAccesosMonitoreo.HotForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnAccesosMonitoreo.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnAccesosMonitoreo.Name = "btnAccesosMonitoreo"
        Me.btnAccesosMonitoreo.Text = "Monitoreo de eventos"
        '
        'btnVisitas
        '
        Me.btnVisitas.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnVisitas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVisitas.Enabled = false
        Me.btnVisitas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnVisitas.HotFontUnderline = true
        Me.btnVisitas.HotForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnVisitas.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnVisitas.Name = "btnVisitas"
        Me.btnVisitas.Text = "Gestion de Visitas"
        '
        'btnOperaciones
        '
        Me.btnOperaciones.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnOperaciones.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOperaciones.Enabled = false
        Me.btnOperaciones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOperaciones.HotFontUnderline = true
        Me.btnOperaciones.HotForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnOperaciones.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnOperaciones.Name = "btnOperaciones"
        Me.btnOperaciones.Text = "Operaciones"
        '
        'btnAccesosReportes
        '
        Me.btnAccesosReportes.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAccesosReportes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAccesosReportes.Enabled = false
        Me.btnAccesosReportes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnAccesosReportes.HotFontUnderline = true
        Me.btnAccesosReportes.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnAccesosReportes.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnAccesosReportes.Name = "btnAccesosReportes"
        Me.btnAccesosReportes.Text = "Reportes"
        '
        'panelLogin
        '
        Me.panelLogin.BackColor = System.Drawing.SystemColors.Control
        Me.panelLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelLogin.Controls.Add(Me.ReflectionImage2)
        Me.panelLogin.Controls.Add(Me.btnLogin)
        Me.panelLogin.Controls.Add(Me.txtClave)
        Me.panelLogin.Controls.Add(Me.txtUsuario)
        Me.panelLogin.Controls.Add(Me.LabelX10)
        Me.panelLogin.Controls.Add(Me.LabelX9)
        Me.panelLogin.Controls.Add(Me.LabelX8)
        Me.panelLogin.Location = New System.Drawing.Point(287, 110)
        Me.panelLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.panelLogin.Name = "panelLogin"
        Me.panelLogin.Size = New System.Drawing.Size(405, 484)
        Me.panelLogin.TabIndex = 11
        '
        'ReflectionImage2
        '
        Me.ReflectionImage2.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage2.Image = My.Resources.Resources.seguridad1
        Me.ReflectionImage2.Location = New System.Drawing.Point(161, 68)
        Me.ReflectionImage2.Margin = New System.Windows.Forms.Padding(4)
        Me.ReflectionImage2.Name = "ReflectionImage2"
        Me.ReflectionImage2.Size = New System.Drawing.Size(92, 148)
        Me.ReflectionImage2.TabIndex = 7
        '
        'btnLogin
        '
        Me.btnLogin.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnLogin.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnLogin.Image = My.Resources.Resources.user11
        Me.btnLogin.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnLogin.Location = New System.Drawing.Point(163, 306)
        Me.btnLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(128, 49)
        Me.btnLogin.TabIndex = 5
        Me.btnLogin.Text = "&Ingresar"
        '
        'txtClave
        '
        '
        '
        '
        Me.txtClave.Border.Class = "TextBoxBorder"
        Me.txtClave.Location = New System.Drawing.Point(163, 258)
        Me.txtClave.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClave.Name = "txtClave"
        Me.txtClave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(63)
        Me.txtClave.Size = New System.Drawing.Size(139, 22)
        Me.txtClave.TabIndex = 4
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(161, 223)
        Me.txtUsuario.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(140, 15)
        Me.txtUsuario.TabIndex = 3
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = true
        Me.LabelX10.Location = New System.Drawing.Point(112, 266)
        Me.LabelX10.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(36, 17)
        Me.LabelX10.TabIndex = 2
        Me.LabelX10.Text = "Clave"
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = true
        Me.LabelX9.Location = New System.Drawing.Point(100, 229)
        Me.LabelX9.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(47, 17)
        Me.LabelX9.TabIndex = 1
        Me.LabelX9.Text = "Usuario"
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = true
        Me.LabelX8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX8.Location = New System.Drawing.Point(69, 33)
        Me.LabelX8.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(187, 21)
        Me.LabelX8.TabIndex = 0
        Me.LabelX8.Text = "INGRESO AL SISTEMA"
        '
        'panelAsistenciaCFG
        '
        Me.panelAsistenciaCFG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelAsistenciaCFG.Controls.Add(Me.txtHorasFijas)
        Me.panelAsistenciaCFG.Controls.Add(Me.LabelX41)
        Me.panelAsistenciaCFG.Controls.Add(Me.cmdBuscar)
        Me.panelAsistenciaCFG.Controls.Add(Me.txtArchivoSSJJ)
        Me.panelAsistenciaCFG.Controls.Add(Me.LabelX28)
        Me.panelAsistenciaCFG.Controls.Add(Me.GroupBox7)
        Me.panelAsistenciaCFG.Controls.Add(Me.btnGrabar)
        Me.panelAsistenciaCFG.Controls.Add(Me.ReflectionImage4)
        Me.panelAsistenciaCFG.Controls.Add(Me.Label1)
        Me.panelAsistenciaCFG.Controls.Add(Me.GroupBox5)
        Me.panelAsistenciaCFG.Controls.Add(Me.GroupBox4)
        Me.panelAsistenciaCFG.Controls.Add(Me.txtDigitosLegajo)
        Me.panelAsistenciaCFG.Controls.Add(Me.LabelX11)
        Me.panelAsistenciaCFG.Controls.Add(Me.txtBusqueda)
        Me.panelAsistenciaCFG.Controls.Add(Me.LabelX7)
        Me.panelAsistenciaCFG.Location = New System.Drawing.Point(287, 108)
        Me.panelAsistenciaCFG.Margin = New System.Windows.Forms.Padding(4)
        Me.panelAsistenciaCFG.Name = "panelAsistenciaCFG"
        Me.panelAsistenciaCFG.Size = New System.Drawing.Size(911, 487)
        Me.panelAsistenciaCFG.TabIndex = 13
        Me.panelAsistenciaCFG.Visible = false
        '
        'txtHorasFijas
        '
        '
        '
        '
        Me.txtHorasFijas.Border.Class = "TextBoxBorder"
        Me.txtHorasFijas.Location = New System.Drawing.Point(361, 415)
        Me.txtHorasFijas.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHorasFijas.Name = "txtHorasFijas"
        Me.txtHorasFijas.Size = New System.Drawing.Size(61, 22)
        Me.txtHorasFijas.TabIndex = 22
        '
        'LabelX41
        '
        Me.LabelX41.AutoSize = true
        Me.LabelX41.Location = New System.Drawing.Point(216, 420)
        Me.LabelX41.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX41.Name = "LabelX41"
        Me.LabelX41.Size = New System.Drawing.Size(112, 17)
        Me.LabelX41.TabIndex = 21
        Me.LabelX41.Text = "Hs. Normales Fijas"
        '
        'cmdBuscar
        '
        Me.cmdBuscar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdBuscar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdBuscar.Image = My.Resources.Resources.buscar3
        Me.cmdBuscar.ImageFixedSize = New System.Drawing.Size(15, 15)
        Me.cmdBuscar.Location = New System.Drawing.Point(660, 370)
        Me.cmdBuscar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(44, 25)
        Me.cmdBuscar.TabIndex = 15
        '
        'txtArchivoSSJJ
        '
        '
        '
        '
        Me.txtArchivoSSJJ.Border.Class = "TextBoxBorder"
        Me.txtArchivoSSJJ.Location = New System.Drawing.Point(213, 370)
        Me.txtArchivoSSJJ.Margin = New System.Windows.Forms.Padding(4)
        Me.txtArchivoSSJJ.Name = "txtArchivoSSJJ"
        Me.txtArchivoSSJJ.Size = New System.Drawing.Size(439, 22)
        Me.txtArchivoSSJJ.TabIndex = 14
        '
        'LabelX28
        '
        Me.LabelX28.AutoSize = true
        Me.LabelX28.Location = New System.Drawing.Point(213, 348)
        Me.LabelX28.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(150, 17)
        Me.LabelX28.TabIndex = 20
        Me.LabelX28.Text = "Archivo exportacion SSJJ"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtExtrasMaximo)
        Me.GroupBox7.Controls.Add(Me.txtExtrasMinimo)
        Me.GroupBox7.Controls.Add(Me.LabelX26)
        Me.GroupBox7.Controls.Add(Me.LabelX27)
        Me.GroupBox7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.GroupBox7.Location = New System.Drawing.Point(560, 65)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(156, 101)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = false
        Me.GroupBox7.Text = "Extras"
        '
        'txtExtrasMaximo
        '
        '
        '
        '
        Me.txtExtrasMaximo.Border.Class = "TextBoxBorder"
        Me.txtExtrasMaximo.Location = New System.Drawing.Point(71, 62)
        Me.txtExtrasMaximo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExtrasMaximo.Name = "txtExtrasMaximo"
        Me.txtExtrasMaximo.Size = New System.Drawing.Size(61, 22)
        Me.txtExtrasMaximo.TabIndex = 5
        '
        'txtExtrasMinimo
        '
        '
        '
        '
        Me.txtExtrasMinimo.Border.Class = "TextBoxBorder"
        Me.txtExtrasMinimo.Location = New System.Drawing.Point(71, 26)
        Me.txtExtrasMinimo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExtrasMinimo.Name = "txtExtrasMinimo"
        Me.txtExtrasMinimo.Size = New System.Drawing.Size(61, 22)
        Me.txtExtrasMinimo.TabIndex = 4
        '
        'LabelX26
        '
        Me.LabelX26.AutoSize = true
        Me.LabelX26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX26.Location = New System.Drawing.Point(8, 68)
        Me.LabelX26.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(48, 17)
        Me.LabelX26.TabIndex = 15
        Me.LabelX26.Text = "Maximo"
        '
        'LabelX27
        '
        Me.LabelX27.AutoSize = true
        Me.LabelX27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX27.Location = New System.Drawing.Point(8, 32)
        Me.LabelX27.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(45, 17)
        Me.LabelX27.TabIndex = 16
        Me.LabelX27.Text = "Minimo"
        '
        'btnGrabar
        '
        Me.btnGrabar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnGrabar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnGrabar.Image = My.Resources.Resources.grabar4
        Me.btnGrabar.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnGrabar.Location = New System.Drawing.Point(608, 418)
        Me.btnGrabar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(108, 49)
        Me.btnGrabar.TabIndex = 16
        Me.btnGrabar.Text = "Grabar"
        '
        'ReflectionImage4
        '
        Me.ReflectionImage4.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage4.Image = My.Resources.Resources.horario1
        Me.ReflectionImage4.Location = New System.Drawing.Point(51, 76)
        Me.ReflectionImage4.Margin = New System.Windows.Forms.Padding(4)
        Me.ReflectionImage4.Name = "ReflectionImage4"
        Me.ReflectionImage4.Size = New System.Drawing.Size(140, 187)
        Me.ReflectionImage4.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(47, 33)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 20)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "PARAMETROS DE ASISTENCIA"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cbSabadoInglesConcepto)
        Me.GroupBox5.Controls.Add(Me.LabelX14)
        Me.GroupBox5.Controls.Add(Me.txtSabadoInglesInicio)
        Me.GroupBox5.Controls.Add(Me.LabelX15)
        Me.GroupBox5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.GroupBox5.Location = New System.Drawing.Point(441, 180)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(275, 144)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = false
        Me.GroupBox5.Text = "Sabado ingles"
        '
        'cbSabadoInglesConcepto
        '
        Me.cbSabadoInglesConcepto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbSabadoInglesConcepto.DisplayMember = "Text"
        Me.cbSabadoInglesConcepto.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbSabadoInglesConcepto.FormattingEnabled = true
        Me.cbSabadoInglesConcepto.ItemHeight = 14
        Me.cbSabadoInglesConcepto.Location = New System.Drawing.Point(105, 49)
        Me.cbSabadoInglesConcepto.Margin = New System.Windows.Forms.Padding(4)
        Me.cbSabadoInglesConcepto.Name = "cbSabadoInglesConcepto"
        Me.cbSabadoInglesConcepto.Size = New System.Drawing.Size(143, 20)
        Me.cbSabadoInglesConcepto.TabIndex = 12
        '
        'LabelX14
        '
        Me.LabelX14.AutoSize = true
        Me.LabelX14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX14.Location = New System.Drawing.Point(15, 55)
        Me.LabelX14.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(58, 17)
        Me.LabelX14.TabIndex = 7
        Me.LabelX14.Text = "Concepto"
        '
        'txtSabadoInglesInicio
        '
        '
        '
        '
        Me.txtSabadoInglesInicio.Border.Class = "TextBoxBorder"
        Me.txtSabadoInglesInicio.Location = New System.Drawing.Point(105, 82)
        Me.txtSabadoInglesInicio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSabadoInglesInicio.Name = "txtSabadoInglesInicio"
        Me.txtSabadoInglesInicio.Size = New System.Drawing.Size(81, 22)
        Me.txtSabadoInglesInicio.TabIndex = 13
        '
        'LabelX15
        '
        Me.LabelX15.AutoSize = true
        Me.LabelX15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX15.Location = New System.Drawing.Point(15, 86)
        Me.LabelX15.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(61, 17)
        Me.LabelX15.TabIndex = 5
        Me.LabelX15.Text = "Comienzo"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkNocturnasDiscriminar)
        Me.GroupBox4.Controls.Add(Me.txtNocturnasHasta)
        Me.GroupBox4.Controls.Add(Me.LabelX13)
        Me.GroupBox4.Controls.Add(Me.txtNocturnasDesde)
        Me.GroupBox4.Controls.Add(Me.LabelX12)
        Me.GroupBox4.Controls.Add(Me.chkNocturnas)
        Me.GroupBox4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.GroupBox4.Location = New System.Drawing.Point(209, 180)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(207, 144)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = false
        Me.GroupBox4.Text = "Nocturnidad"
        '
        'chkNocturnasDiscriminar
        '
        Me.chkNocturnasDiscriminar.Location = New System.Drawing.Point(8, 116)
        Me.chkNocturnasDiscriminar.Margin = New System.Windows.Forms.Padding(4)
        Me.chkNocturnasDiscriminar.Name = "chkNocturnasDiscriminar"
        Me.chkNocturnasDiscriminar.Size = New System.Drawing.Size(152, 21)
        Me.chkNocturnasDiscriminar.TabIndex = 10
        Me.chkNocturnasDiscriminar.Text = "Discriminar horas"
        '
        'txtNocturnasHasta
        '
        '
        '
        '
        Me.txtNocturnasHasta.Border.Class = "TextBoxBorder"
        Me.txtNocturnasHasta.Location = New System.Drawing.Point(111, 82)
        Me.txtNocturnasHasta.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNocturnasHasta.Name = "txtNocturnasHasta"
        Me.txtNocturnasHasta.Size = New System.Drawing.Size(61, 22)
        Me.txtNocturnasHasta.TabIndex = 9
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = true
        Me.LabelX13.Location = New System.Drawing.Point(13, 87)
        Me.LabelX13.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(21, 17)
        Me.LabelX13.TabIndex = 7
        Me.LabelX13.Text = "Fin"
        '
        'txtNocturnasDesde
        '
        '
        '
        '
        Me.txtNocturnasDesde.Border.Class = "TextBoxBorder"
        Me.txtNocturnasDesde.Location = New System.Drawing.Point(111, 53)
        Me.txtNocturnasDesde.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNocturnasDesde.Name = "txtNocturnasDesde"
        Me.txtNocturnasDesde.Size = New System.Drawing.Size(61, 22)
        Me.txtNocturnasDesde.TabIndex = 8
        '
        'LabelX12
        '
        Me.LabelX12.AutoSize = true
        Me.LabelX12.Location = New System.Drawing.Point(13, 58)
        Me.LabelX12.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(61, 17)
        Me.LabelX12.TabIndex = 5
        Me.LabelX12.Text = "Comienzo"
        '
        'chkNocturnas
        '
        Me.chkNocturnas.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkNocturnas.Location = New System.Drawing.Point(8, 26)
        Me.chkNocturnas.Margin = New System.Windows.Forms.Padding(4)
        Me.chkNocturnas.Name = "chkNocturnas"
        Me.chkNocturnas.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkNocturnas.Size = New System.Drawing.Size(191, 25)
        Me.chkNocturnas.TabIndex = 7
        Me.chkNocturnas.Text = "Habilitar conversion"
        '
        'txtDigitosLegajo
        '
        '
        '
        '
        Me.txtDigitosLegajo.Border.Class = "TextBoxBorder"
        Me.txtDigitosLegajo.Location = New System.Drawing.Point(472, 123)
        Me.txtDigitosLegajo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDigitosLegajo.Name = "txtDigitosLegajo"
        Me.txtDigitosLegajo.Size = New System.Drawing.Size(61, 22)
        Me.txtDigitosLegajo.TabIndex = 2
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = true
        Me.LabelX11.Location = New System.Drawing.Point(213, 124)
        Me.LabelX11.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(188, 17)
        Me.LabelX11.TabIndex = 2
        Me.LabelX11.Text = "Cantidad de digitos para legajos"
        '
        'txtBusqueda
        '
        '
        '
        '
        Me.txtBusqueda.Border.Class = "TextBoxBorder"
        Me.txtBusqueda.Location = New System.Drawing.Point(472, 91)
        Me.txtBusqueda.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBusqueda.Name = "txtBusqueda"
        Me.txtBusqueda.Size = New System.Drawing.Size(61, 22)
        Me.txtBusqueda.TabIndex = 1
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = true
        Me.LabelX7.Location = New System.Drawing.Point(213, 94)
        Me.LabelX7.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(220, 17)
        Me.LabelX7.TabIndex = 0
        Me.LabelX7.Text = "Extension para busqueda de fichadas"
        '
        'TimerProceso
        '
        Me.TimerProceso.Interval = 60000
        '
        'panelProcesos
        '
        Me.panelProcesos.Controls.Add(Me.btnProcesosGuardar)
        Me.panelProcesos.Controls.Add(Me.chkLeerReloj)
        Me.panelProcesos.Controls.Add(Me.chkEventosZK)
        Me.panelProcesos.Controls.Add(Me.grupoProcesarAutomatico)
        Me.panelProcesos.Controls.Add(Me.ReflectionImage5)
        Me.panelProcesos.Controls.Add(Me.lblTituloProcesos)
        Me.panelProcesos.Controls.Add(Me.grupoOperacionesAsistencia)
        Me.panelProcesos.Location = New System.Drawing.Point(287, 108)
        Me.panelProcesos.Margin = New System.Windows.Forms.Padding(4)
        Me.panelProcesos.Name = "panelProcesos"
        Me.panelProcesos.Size = New System.Drawing.Size(965, 486)
        Me.panelProcesos.TabIndex = 15
        Me.panelProcesos.Visible = false
        '
        'btnProcesosGuardar
        '
        Me.btnProcesosGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnProcesosGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnProcesosGuardar.Image = My.Resources.Resources.grabar4
        Me.btnProcesosGuardar.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnProcesosGuardar.Location = New System.Drawing.Point(789, 415)
        Me.btnProcesosGuardar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnProcesosGuardar.Name = "btnProcesosGuardar"
        Me.btnProcesosGuardar.Size = New System.Drawing.Size(135, 50)
        Me.btnProcesosGuardar.TabIndex = 9
        Me.btnProcesosGuardar.Text = "Grabar"
        Me.btnProcesosGuardar.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'chkLeerReloj
        '
        Me.chkLeerReloj.AutoSize = true
        Me.chkLeerReloj.Location = New System.Drawing.Point(623, 294)
        Me.chkLeerReloj.Margin = New System.Windows.Forms.Padding(4)
        Me.chkLeerReloj.Name = "chkLeerReloj"
        Me.chkLeerReloj.Size = New System.Drawing.Size(235, 17)
        Me.chkLeerReloj.TabIndex = 10
        Me.chkLeerReloj.Text = "Leer registradores antes de procesar"
        '
        'chkEventosZK
        '
        Me.chkEventosZK.AutoSize = True
        Me.chkEventosZK.CheckValueIndeterminate = ""
        Me.chkEventosZK.Location = New System.Drawing.Point(624, 329)
        Me.chkEventosZK.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEventosZK.Name = "chkEventosZK"
        Me.chkEventosZK.Size = New System.Drawing.Size(173, 17)
        Me.chkEventosZK.TabIndex = 11
        Me.chkEventosZK.Text = "Procesar cualquier evento"
        '
        'grupoProcesarAutomatico
        '
        Me.grupoProcesarAutomatico.Controls.Add(Me.LabelX23)
        Me.grupoProcesarAutomatico.Controls.Add(Me.LabelX22)
        Me.grupoProcesarAutomatico.Controls.Add(Me.txtAutomaticoFrecuenciaCantidad)
        Me.grupoProcesarAutomatico.Controls.Add(Me.cbAutomaticoFrecuenciaTipo)
        Me.grupoProcesarAutomatico.Controls.Add(Me.LabelX21)
        Me.grupoProcesarAutomatico.Controls.Add(Me.txtAutomaticoHasta)
        Me.grupoProcesarAutomatico.Controls.Add(Me.LabelX20)
        Me.grupoProcesarAutomatico.Controls.Add(Me.txtAutomaticoDesde)
        Me.grupoProcesarAutomatico.Controls.Add(Me.chkProcesoAutomatico)
        Me.grupoProcesarAutomatico.Location = New System.Drawing.Point(596, 70)
        Me.grupoProcesarAutomatico.Margin = New System.Windows.Forms.Padding(4)
        Me.grupoProcesarAutomatico.Name = "grupoProcesarAutomatico"
        Me.grupoProcesarAutomatico.Padding = New System.Windows.Forms.Padding(4)
        Me.grupoProcesarAutomatico.Size = New System.Drawing.Size(333, 203)
        Me.grupoProcesarAutomatico.TabIndex = 1
        Me.grupoProcesarAutomatico.TabStop = false
        Me.grupoProcesarAutomatico.Text = "Procesamiento automatico"
        '
        'LabelX23
        '
        Me.LabelX23.AutoSize = true
        Me.LabelX23.Location = New System.Drawing.Point(31, 161)
        Me.LabelX23.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(120, 17)
        Me.LabelX23.TabIndex = 8
        Me.LabelX23.Text = "Frecuencia cantidad"
        '
        'LabelX22
        '
        Me.LabelX22.AutoSize = true
        Me.LabelX22.Location = New System.Drawing.Point(31, 132)
        Me.LabelX22.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(91, 17)
        Me.LabelX22.TabIndex = 7
        Me.LabelX22.Text = "Frecuencia tipo"
        '
        'txtAutomaticoFrecuenciaCantidad
        '
        '
        '
        '
        Me.txtAutomaticoFrecuenciaCantidad.Border.Class = "TextBoxBorder"
        Me.txtAutomaticoFrecuenciaCantidad.Location = New System.Drawing.Point(187, 160)
        Me.txtAutomaticoFrecuenciaCantidad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAutomaticoFrecuenciaCantidad.Name = "txtAutomaticoFrecuenciaCantidad"
        Me.txtAutomaticoFrecuenciaCantidad.Size = New System.Drawing.Size(61, 22)
        Me.txtAutomaticoFrecuenciaCantidad.TabIndex = 6
        '
        'cbAutomaticoFrecuenciaTipo
        '
        Me.cbAutomaticoFrecuenciaTipo.DisplayMember = "Text"
        Me.cbAutomaticoFrecuenciaTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAutomaticoFrecuenciaTipo.FormattingEnabled = true
        Me.cbAutomaticoFrecuenciaTipo.ItemHeight = 14
        Me.cbAutomaticoFrecuenciaTipo.Location = New System.Drawing.Point(187, 128)
        Me.cbAutomaticoFrecuenciaTipo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAutomaticoFrecuenciaTipo.Name = "cbAutomaticoFrecuenciaTipo"
        Me.cbAutomaticoFrecuenciaTipo.Size = New System.Drawing.Size(105, 20)
        Me.cbAutomaticoFrecuenciaTipo.TabIndex = 5
        '
        'LabelX21
        '
        Me.LabelX21.AutoSize = true
        Me.LabelX21.Location = New System.Drawing.Point(35, 97)
        Me.LabelX21.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(66, 17)
        Me.LabelX21.TabIndex = 4
        Me.LabelX21.Text = "Hora hasta"
        '
        'txtAutomaticoHasta
        '
        '
        '
        '
        Me.txtAutomaticoHasta.Border.Class = "TextBoxBorder"
        Me.txtAutomaticoHasta.Location = New System.Drawing.Point(188, 96)
        Me.txtAutomaticoHasta.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAutomaticoHasta.Name = "txtAutomaticoHasta"
        Me.txtAutomaticoHasta.Size = New System.Drawing.Size(61, 22)
        Me.txtAutomaticoHasta.TabIndex = 3
        '
        'LabelX20
        '
        Me.LabelX20.AutoSize = true
        Me.LabelX20.Location = New System.Drawing.Point(33, 65)
        Me.LabelX20.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(70, 17)
        Me.LabelX20.TabIndex = 2
        Me.LabelX20.Text = "Hora desde"
        '
        'txtAutomaticoDesde
        '
        '
        '
        '
        Me.txtAutomaticoDesde.Border.Class = "TextBoxBorder"
        Me.txtAutomaticoDesde.Location = New System.Drawing.Point(187, 64)
        Me.txtAutomaticoDesde.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAutomaticoDesde.Name = "txtAutomaticoDesde"
        Me.txtAutomaticoDesde.Size = New System.Drawing.Size(61, 22)
        Me.txtAutomaticoDesde.TabIndex = 1
        '
        'chkProcesoAutomatico
        '
        Me.chkProcesoAutomatico.AutoSize = true
        Me.chkProcesoAutomatico.Location = New System.Drawing.Point(27, 32)
        Me.chkProcesoAutomatico.Margin = New System.Windows.Forms.Padding(4)
        Me.chkProcesoAutomatico.Name = "chkProcesoAutomatico"
        Me.chkProcesoAutomatico.Size = New System.Drawing.Size(178, 17)
        Me.chkProcesoAutomatico.TabIndex = 0
        Me.chkProcesoAutomatico.Text = "Procesar automaticamente"
        '
        'ReflectionImage5
        '
        Me.ReflectionImage5.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage5.Image = My.Resources.Resources.procesar_fijo2
    End Sub

End Class
