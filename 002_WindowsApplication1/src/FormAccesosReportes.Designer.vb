<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAccesosReportes
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.btnEventos = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAnormalidades = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnResumenHoras = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnFichaIndividual = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSSJJ = New System.Windows.Forms.ToolStripButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblProcesando = New DevComponents.DotNetBar.LabelX
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.btnReporte = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSalir = New System.Windows.Forms.ToolStripButton
        Me.imgProcesando = New System.Windows.Forms.PictureBox
        Me.panelAvanzados = New System.Windows.Forms.Panel
        Me.chkDuplicados = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkPantalla = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkExportar = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.cbDestinoVisitas = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.txtEmpresaVisitas = New System.Windows.Forms.TextBox
        Me.lblEmpresaVisita = New System.Windows.Forms.Label
        Me.lblDestinoVisita = New System.Windows.Forms.Label
        Me.cbRegistrador = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.lblRegistrador = New System.Windows.Forms.Label
        Me.cbEventos = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.lblEvento = New System.Windows.Forms.Label
        Me.panelComun = New System.Windows.Forms.Panel
        Me.dtihasta = New System.Windows.Forms.DateTimePicker
        Me.dtiDesde = New System.Windows.Forms.DateTimePicker
        Me.cbTipoPersona = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.lblTipoPersona = New DevComponents.DotNetBar.LabelX
        Me.cbAgrupadoPor = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.cbOrden = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.lblCategoria = New DevComponents.DotNetBar.LabelX
        Me.cbCategoria = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.cbAgrupacion3 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.cbAgrupacion2 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.cbAgrupacion1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.lblAgrupacion3 = New DevComponents.DotNetBar.LabelX
        Me.lblAgrupacion2 = New DevComponents.DotNetBar.LabelX
        Me.lblAgrupacion1 = New DevComponents.DotNetBar.LabelX
        Me.cbPersonas = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.lblDesde = New DevComponents.DotNetBar.LabelX
        Me.panelTitulo = New System.Windows.Forms.Panel
        Me.lblTitulo = New DevComponents.DotNetBar.LabelX
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.imgProcesando, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAvanzados.SuspendLayout()
        Me.panelComun.SuspendLayout()
        Me.panelTitulo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(9, 5)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(233, 518)
        Me.Panel1.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator8, Me.btnEventos, Me.ToolStripSeparator1, Me.btnAnormalidades, Me.ToolStripSeparator2, Me.btnResumenHoras, Me.ToolStripSeparator3, Me.btnFichaIndividual, Me.ToolStripSeparator4, Me.btnSSJJ})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(233, 518)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(231, 20)
        Me.ToolStripLabel2.Text = "SELECCIONE UN REPORTE"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(231, 6)
        '
        'btnEventos
        '
        Me.btnEventos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnEventos.Image = My.Resources.Resources.reporte2
        Me.btnEventos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnEventos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEventos.Name = "btnEventos"
        Me.btnEventos.Size = New System.Drawing.Size(231, 74)
        Me.btnEventos.Text = "Eventos"
        Me.btnEventos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnEventos.ToolTipText = "Eventos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(231, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'btnAnormalidades
        '
        Me.btnAnormalidades.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAnormalidades.Image = My.Resources.Resources.parte_diario
        Me.btnAnormalidades.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnormalidades.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAnormalidades.Name = "btnAnormalidades"
        Me.btnAnormalidades.Size = New System.Drawing.Size(231, 74)
        Me.btnAnormalidades.Text = "Parte Diario"
        Me.btnAnormalidades.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAnormalidades.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(231, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'btnResumenHoras
        '
        Me.btnResumenHoras.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnResumenHoras.Image = My.Resources.Resources.ResumenHoras
        Me.btnResumenHoras.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnResumenHoras.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnResumenHoras.Name = "btnResumenHoras"
        Me.btnResumenHoras.Size = New System.Drawing.Size(231, 64)
        Me.btnResumenHoras.Text = "Resumen de Horas a Liquidar"
        Me.btnResumenHoras.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnResumenHoras.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(231, 6)
        Me.ToolStripSeparator3.Visible = False
        '
        'btnFichaIndividual
        '
        Me.btnFichaIndividual.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnFichaIndividual.Image = My.Resources.Resources.FichaIndividual
        Me.btnFichaIndividual.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFichaIndividual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFichaIndividual.Name = "btnFichaIndividual"
        Me.btnFichaIndividual.Size = New System.Drawing.Size(231, 69)
        Me.btnFichaIndividual.Text = "Ficha Individual"
        Me.btnFichaIndividual.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFichaIndividual.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(231, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'btnSSJJ
        '
        Me.btnSSJJ.Image = My.Resources.Resources.reporte1
        Me.btnSSJJ.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSSJJ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSSJJ.Name = "btnSSJJ"
        Me.btnSSJJ.Size = New System.Drawing.Size(231, 87)
        Me.btnSSJJ.Text = "Exportacion a SSJJ"
        Me.btnSSJJ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSSJJ.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.lblProcesando)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Controls.Add(Me.imgProcesando)
        Me.Panel2.Location = New System.Drawing.Point(251, 421)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(575, 102)
        Me.Panel2.TabIndex = 7
        '
        'lblProcesando
        '
        Me.lblProcesando.AutoSize = True
        Me.lblProcesando.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblProcesando.Location = New System.Drawing.Point(9, 42)
        Me.lblProcesando.Margin = New System.Windows.Forms.Padding(4)
        Me.lblProcesando.Name = "lblProcesando"
        Me.lblProcesando.Size = New System.Drawing.Size(90, 17)
        Me.lblProcesando.TabIndex = 6
        Me.lblProcesando.Text = "Procesando ...."
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnReporte, Me.ToolStripSeparator5, Me.btnSalir})
        Me.ToolStrip2.Location = New System.Drawing.Point(267, 7)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(301, 90)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnReporte
        '
        Me.btnReporte.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnReporte.Image = My.Resources.Resources.editar11
        Me.btnReporte.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnReporte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReporte.Name = "btnReporte"
        Me.btnReporte.Size = New System.Drawing.Size(112, 87)
        Me.btnReporte.Text = "Generar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 90)
        '
        'btnSalir
        '
        Me.btnSalir.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSalir.Image = My.Resources.Resources.salir11
        Me.btnSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(88, 87)
        Me.btnSalir.Text = "Salir"
        '
        'imgProcesando
        '
        Me.imgProcesando.Image = My.Resources.Resources.engranajes
        Me.imgProcesando.Location = New System.Drawing.Point(113, 12)
        Me.imgProcesando.Margin = New System.Windows.Forms.Padding(4)
        Me.imgProcesando.Name = "imgProcesando"
        Me.imgProcesando.Size = New System.Drawing.Size(88, 74)
        Me.imgProcesando.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgProcesando.TabIndex = 6
        Me.imgProcesando.TabStop = False
        '
        'panelAvanzados
        '
        Me.panelAvanzados.BackColor = System.Drawing.SystemColors.Control
        Me.panelAvanzados.Controls.Add(Me.chkDuplicados)
        Me.panelAvanzados.Controls.Add(Me.chkPantalla)
        Me.panelAvanzados.Controls.Add(Me.chkExportar)
        Me.panelAvanzados.Controls.Add(Me.cbDestinoVisitas)
        Me.panelAvanzados.Controls.Add(Me.txtEmpresaVisitas)
        Me.panelAvanzados.Controls.Add(Me.lblEmpresaVisita)
        Me.panelAvanzados.Controls.Add(Me.lblDestinoVisita)
        Me.panelAvanzados.Controls.Add(Me.cbRegistrador)
        Me.panelAvanzados.Controls.Add(Me.lblRegistrador)
        Me.panelAvanzados.Controls.Add(Me.cbEventos)
        Me.panelAvanzados.Controls.Add(Me.lblEvento)
        Me.panelAvanzados.Location = New System.Drawing.Point(251, 297)
        Me.panelAvanzados.Margin = New System.Windows.Forms.Padding(4)
        Me.panelAvanzados.Name = "panelAvanzados"
        Me.panelAvanzados.Size = New System.Drawing.Size(575, 117)
        Me.panelAvanzados.TabIndex = 8
        '
        'chkDuplicados
        '
        Me.chkDuplicados.Location = New System.Drawing.Point(400, 62)
        Me.chkDuplicados.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDuplicados.Name = "chkDuplicados"
        Me.chkDuplicados.Size = New System.Drawing.Size(143, 17)
        Me.chkDuplicados.TabIndex = 24
        Me.chkDuplicados.Text = "Sin duplicados"
        '
        'chkPantalla
        '
        Me.chkPantalla.Location = New System.Drawing.Point(400, 37)
        Me.chkPantalla.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPantalla.Name = "chkPantalla"
        Me.chkPantalla.Size = New System.Drawing.Size(143, 17)
        Me.chkPantalla.TabIndex = 23
        Me.chkPantalla.Text = "Omitir Reporte"
        '
        'chkExportar
        '
        Me.chkExportar.Location = New System.Drawing.Point(400, 12)
        Me.chkExportar.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExportar.Name = "chkExportar"
        Me.chkExportar.Size = New System.Drawing.Size(143, 17)
        Me.chkExportar.TabIndex = 22
        Me.chkExportar.Text = "Exportar ASCII"
        '
        'cbDestinoVisitas
        '
        Me.cbDestinoVisitas.DisplayMember = "Text"
        Me.cbDestinoVisitas.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbDestinoVisitas.FormattingEnabled = True
        Me.cbDestinoVisitas.ItemHeight = 14
        Me.cbDestinoVisitas.Location = New System.Drawing.Point(133, 58)
        Me.cbDestinoVisitas.Margin = New System.Windows.Forms.Padding(4)
        Me.cbDestinoVisitas.Name = "cbDestinoVisitas"
        Me.cbDestinoVisitas.Size = New System.Drawing.Size(241, 20)
        Me.cbDestinoVisitas.TabIndex = 14
        '
        'txtEmpresaVisitas
        '
        Me.txtEmpresaVisitas.Location = New System.Drawing.Point(133, 85)
        Me.txtEmpresaVisitas.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpresaVisitas.Name = "txtEmpresaVisitas"
        Me.txtEmpresaVisitas.Size = New System.Drawing.Size(241, 22)
        Me.txtEmpresaVisitas.TabIndex = 15
        '
        'lblEmpresaVisita
        '
        Me.lblEmpresaVisita.AutoSize = True
        Me.lblEmpresaVisita.ForeColor = System.Drawing.Color.Navy
        Me.lblEmpresaVisita.Location = New System.Drawing.Point(27, 91)
        Me.lblEmpresaVisita.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmpresaVisita.Name = "lblEmpresaVisita"
        Me.lblEmpresaVisita.Size = New System.Drawing.Size(102, 17)
        Me.lblEmpresaVisita.TabIndex = 21
        Me.lblEmpresaVisita.Text = "Empresa Visita"
        '
        'lblDestinoVisita
        '
        Me.lblDestinoVisita.AutoSize = True
        Me.lblDestinoVisita.ForeColor = System.Drawing.Color.Navy
        Me.lblDestinoVisita.Location = New System.Drawing.Point(33, 66)
        Me.lblDestinoVisita.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDestinoVisita.Name = "lblDestinoVisita"
        Me.lblDestinoVisita.Size = New System.Drawing.Size(94, 17)
        Me.lblDestinoVisita.TabIndex = 19
        Me.lblDestinoVisita.Text = "Destino Visita"
        '
        'cbRegistrador
        '
        Me.cbRegistrador.DisplayMember = "Text"
        Me.cbRegistrador.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbRegistrador.FormattingEnabled = True
        Me.cbRegistrador.ItemHeight = 14
        Me.cbRegistrador.Location = New System.Drawing.Point(133, 4)
        Me.cbRegistrador.Margin = New System.Windows.Forms.Padding(4)
        Me.cbRegistrador.Name = "cbRegistrador"
        Me.cbRegistrador.Size = New System.Drawing.Size(241, 20)
        Me.cbRegistrador.TabIndex = 12
        '
        'lblRegistrador
        '
        Me.lblRegistrador.AutoSize = True
        Me.lblRegistrador.ForeColor = System.Drawing.Color.Navy
        Me.lblRegistrador.Location = New System.Drawing.Point(47, 12)
        Me.lblRegistrador.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRegistrador.Name = "lblRegistrador"
        Me.lblRegistrador.Size = New System.Drawing.Size(82, 17)
        Me.lblRegistrador.TabIndex = 17
        Me.lblRegistrador.Text = "Registrador"
        '
        'cbEventos
        '
        Me.cbEventos.DisplayMember = "Text"
        Me.cbEventos.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbEventos.FormattingEnabled = True
        Me.cbEventos.ItemHeight = 14
        Me.cbEventos.Location = New System.Drawing.Point(133, 32)
        Me.cbEventos.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEventos.Name = "cbEventos"
        Me.cbEventos.Size = New System.Drawing.Size(241, 20)
        Me.cbEventos.TabIndex = 13
        '
        'lblEvento
        '
        Me.lblEvento.AutoSize = True
        Me.lblEvento.ForeColor = System.Drawing.Color.Navy
        Me.lblEvento.Location = New System.Drawing.Point(73, 41)
        Me.lblEvento.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEvento.Name = "lblEvento"
        Me.lblEvento.Size = New System.Drawing.Size(52, 17)
        Me.lblEvento.TabIndex = 0
        Me.lblEvento.Text = "Evento"
        '
        'panelComun
        '
        Me.panelComun.BackColor = System.Drawing.SystemColors.Control
        Me.panelComun.Controls.Add(Me.dtihasta)
        Me.panelComun.Controls.Add(Me.dtiDesde)
        Me.panelComun.Controls.Add(Me.cbTipoPersona)
        Me.panelComun.Controls.Add(Me.lblTipoPersona)
        Me.panelComun.Controls.Add(Me.cbAgrupadoPor)
        Me.panelComun.Controls.Add(Me.LabelX5)
        Me.panelComun.Controls.Add(Me.cbOrden)
        Me.panelComun.Controls.Add(Me.LabelX4)
        Me.panelComun.Controls.Add(Me.lblCategoria)
        Me.panelComun.Controls.Add(Me.cbCategoria)
        Me.panelComun.Controls.Add(Me.cbAgrupacion3)
        Me.panelComun.Controls.Add(Me.cbAgrupacion2)
        Me.panelComun.Controls.Add(Me.cbAgrupacion1)
        Me.panelComun.Controls.Add(Me.lblAgrupacion3)
        Me.panelComun.Controls.Add(Me.lblAgrupacion2)
        Me.panelComun.Controls.Add(Me.lblAgrupacion1)
        Me.panelComun.Controls.Add(Me.cbPersonas)
        Me.panelComun.Controls.Add(Me.LabelX2)
        Me.panelComun.Controls.Add(Me.LabelX1)
        Me.panelComun.Controls.Add(Me.lblDesde)
        Me.panelComun.Location = New System.Drawing.Point(251, 44)
        Me.panelComun.Margin = New System.Windows.Forms.Padding(4)
        Me.panelComun.Name = "panelComun"
        Me.panelComun.Size = New System.Drawing.Size(572, 245)
        Me.panelComun.TabIndex = 9
        '
        'dtihasta
        '
        Me.dtihasta.CalendarForeColor = System.Drawing.Color.MidnightBlue
        Me.dtihasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtihasta.Location = New System.Drawing.Point(373, 16)
        Me.dtihasta.Name = "dtihasta"
        Me.dtihasta.Size = New System.Drawing.Size(175, 22)
        Me.dtihasta.TabIndex = 19
        '
        'dtiDesde
        '
        Me.dtiDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtiDesde.Location = New System.Drawing.Point(108, 13)
        Me.dtiDesde.Name = "dtiDesde"
        Me.dtiDesde.Size = New System.Drawing.Size(175, 22)
        Me.dtiDesde.TabIndex = 18
        '
        'cbTipoPersona
        '
        Me.cbTipoPersona.DisplayMember = "Text"
        Me.cbTipoPersona.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbTipoPersona.FormattingEnabled = True
        Me.cbTipoPersona.ItemHeight = 14
        Me.cbTipoPersona.Location = New System.Drawing.Point(292, 213)
        Me.cbTipoPersona.Margin = New System.Windows.Forms.Padding(4)
        Me.cbTipoPersona.Name = "cbTipoPersona"
        Me.cbTipoPersona.Size = New System.Drawing.Size(256, 20)
        Me.cbTipoPersona.TabIndex = 11
        '
        'lblTipoPersona
        '
        Me.lblTipoPersona.AutoSize = True
        Me.lblTipoPersona.Location = New System.Drawing.Point(293, 194)
        Me.lblTipoPersona.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTipoPersona.Name = "lblTipoPersona"
        Me.lblTipoPersona.Size = New System.Drawing.Size(96, 17)
        Me.lblTipoPersona.TabIndex = 17
        Me.lblTipoPersona.Text = "Tipo de persona"
        '
        'cbAgrupadoPor
        '
        Me.cbAgrupadoPor.DisplayMember = "Text"
        Me.cbAgrupadoPor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupadoPor.Enabled = False
        Me.cbAgrupadoPor.FormattingEnabled = True
        Me.cbAgrupadoPor.ItemHeight = 14
        Me.cbAgrupadoPor.Location = New System.Drawing.Point(292, 164)
        Me.cbAgrupadoPor.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAgrupadoPor.Name = "cbAgrupadoPor"
        Me.cbAgrupadoPor.Size = New System.Drawing.Size(256, 20)
        Me.cbAgrupadoPor.TabIndex = 9
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Location = New System.Drawing.Point(291, 145)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(81, 17)
        Me.LabelX5.TabIndex = 7
        Me.LabelX5.Text = "Agrupado por"
        '
        'cbOrden
        '
        Me.cbOrden.DisplayMember = "Text"
        Me.cbOrden.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbOrden.FormattingEnabled = True
        Me.cbOrden.ItemHeight = 14
        Me.cbOrden.Location = New System.Drawing.Point(21, 213)
        Me.cbOrden.Margin = New System.Windows.Forms.Padding(4)
        Me.cbOrden.Name = "cbOrden"
        Me.cbOrden.Size = New System.Drawing.Size(261, 20)
        Me.cbOrden.TabIndex = 10
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(23, 194)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(39, 17)
        Me.LabelX4.TabIndex = 14
        Me.LabelX4.Text = "Orden"
        '
        'lblCategoria
        '
        Me.lblCategoria.AutoSize = True
        Me.lblCategoria.Location = New System.Drawing.Point(292, 44)
        Me.lblCategoria.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(59, 17)
        Me.lblCategoria.TabIndex = 13
        Me.lblCategoria.Text = "Categoria"
        '
        'cbCategoria
        '
        Me.cbCategoria.DisplayMember = "Text"
        Me.cbCategoria.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbCategoria.FormattingEnabled = True
        Me.cbCategoria.ItemHeight = 14
        Me.cbCategoria.Location = New System.Drawing.Point(292, 63)
        Me.cbCategoria.Margin = New System.Windows.Forms.Padding(4)
        Me.cbCategoria.Name = "cbCategoria"
        Me.cbCategoria.Size = New System.Drawing.Size(256, 20)
        Me.cbCategoria.TabIndex = 5
        '
        'cbAgrupacion3
        '
        Me.cbAgrupacion3.DisplayMember = "Text"
        Me.cbAgrupacion3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupacion3.FormattingEnabled = True
        Me.cbAgrupacion3.ItemHeight = 14
        Me.cbAgrupacion3.Location = New System.Drawing.Point(23, 164)
        Me.cbAgrupacion3.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAgrupacion3.Name = "cbAgrupacion3"
        Me.cbAgrupacion3.Size = New System.Drawing.Size(260, 20)
        Me.cbAgrupacion3.TabIndex = 8
        '
        'cbAgrupacion2
        '
        Me.cbAgrupacion2.DisplayMember = "Text"
        Me.cbAgrupacion2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupacion2.FormattingEnabled = True
        Me.cbAgrupacion2.ItemHeight = 14
        Me.cbAgrupacion2.Location = New System.Drawing.Point(292, 112)
        Me.cbAgrupacion2.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAgrupacion2.Name = "cbAgrupacion2"
        Me.cbAgrupacion2.Size = New System.Drawing.Size(256, 20)
        Me.cbAgrupacion2.TabIndex = 7
        '
        'cbAgrupacion1
        '
        Me.cbAgrupacion1.DisplayMember = "Text"
        Me.cbAgrupacion1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupacion1.FormattingEnabled = True
        Me.cbAgrupacion1.ItemHeight = 14
        Me.cbAgrupacion1.Location = New System.Drawing.Point(23, 112)
        Me.cbAgrupacion1.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAgrupacion1.Name = "cbAgrupacion1"
        Me.cbAgrupacion1.Size = New System.Drawing.Size(260, 20)
        Me.cbAgrupacion1.TabIndex = 6
        '
        'lblAgrupacion3
        '
        Me.lblAgrupacion3.AutoSize = True
        Me.lblAgrupacion3.Location = New System.Drawing.Point(23, 144)
        Me.lblAgrupacion3.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAgrupacion3.Name = "lblAgrupacion3"
        Me.lblAgrupacion3.Size = New System.Drawing.Size(89, 17)
        Me.lblAgrupacion3.TabIndex = 8
        Me.lblAgrupacion3.Text = "lblAgrupacion3"
        '
        'lblAgrupacion2
        '
        Me.lblAgrupacion2.AutoSize = True
        Me.lblAgrupacion2.Location = New System.Drawing.Point(292, 95)
        Me.lblAgrupacion2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAgrupacion2.Name = "lblAgrupacion2"
        Me.lblAgrupacion2.Size = New System.Drawing.Size(89, 17)
        Me.lblAgrupacion2.TabIndex = 7
        Me.lblAgrupacion2.Text = "lblAgrupacion2"
        '
        'lblAgrupacion1
        '
        Me.lblAgrupacion1.AutoSize = True
        Me.lblAgrupacion1.Location = New System.Drawing.Point(23, 95)
        Me.lblAgrupacion1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAgrupacion1.Name = "lblAgrupacion1"
        Me.lblAgrupacion1.Size = New System.Drawing.Size(89, 17)
        Me.lblAgrupacion1.TabIndex = 6
        Me.lblAgrupacion1.Text = "lblAgrupacion1"
        '
        'cbPersonas
        '
        Me.cbPersonas.DisplayMember = "Text"
        Me.cbPersonas.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbPersonas.FormattingEnabled = True
        Me.cbPersonas.ItemHeight = 14
        Me.cbPersonas.Location = New System.Drawing.Point(23, 64)
        Me.cbPersonas.Margin = New System.Windows.Forms.Padding(4)
        Me.cbPersonas.Name = "cbPersonas"
        Me.cbPersonas.Size = New System.Drawing.Size(260, 20)
        Me.cbPersonas.TabIndex = 4
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(23, 46)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(51, 17)
        Me.LabelX2.TabIndex = 4
        Me.LabelX2.Text = "Persona"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(292, 17)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(74, 17)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Fecha hasta"
        '
        'lblDesde
        '
        Me.lblDesde.AutoSize = True
        Me.lblDesde.Location = New System.Drawing.Point(23, 17)
        Me.lblDesde.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDesde.Name = "lblDesde"
        Me.lblDesde.Size = New System.Drawing.Size(78, 17)
        Me.lblDesde.TabIndex = 0
        Me.lblDesde.Text = "Fecha desde"
        '
        'panelTitulo
        '
        Me.panelTitulo.BackColor = System.Drawing.SystemColors.ControlDark
        Me.panelTitulo.Controls.Add(Me.lblTitulo)
        Me.panelTitulo.Controls.Add(Me.LabelX6)
        Me.panelTitulo.Location = New System.Drawing.Point(251, 5)
        Me.panelTitulo.Margin = New System.Windows.Forms.Padding(4)
        Me.panelTitulo.Name = "panelTitulo"
        Me.panelTitulo.Size = New System.Drawing.Size(577, 33)
        Me.panelTitulo.TabIndex = 10
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(219, 7)
        Me.lblTitulo.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(221, 21)
        Me.lblTitulo.TabIndex = 16
        Me.lblTitulo.Text = "Esta por emitir un reporte de"
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Location = New System.Drawing.Point(23, 11)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(167, 17)
        Me.LabelX6.TabIndex = 15
        Me.LabelX6.Text = "Esta por emitir un reporte de"
        '
        'FormAccesosReportes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 529)
        Me.Controls.Add(Me.panelTitulo)
        Me.Controls.Add(Me.panelComun)
        Me.Controls.Add(Me.panelAvanzados)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormAccesosReportes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reportes modulo Accesos"
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.imgProcesando, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAvanzados.ResumeLayout(False)
        Me.panelAvanzados.PerformLayout()
        Me.panelComun.ResumeLayout(False)
        Me.panelComun.PerformLayout()
        Me.panelTitulo.ResumeLayout(False)
        Me.panelTitulo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnEventos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAnormalidades As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnResumenHoras As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFichaIndividual As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSSJJ As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblProcesando As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnReporte As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents imgProcesando As System.Windows.Forms.PictureBox
    Friend WithEvents panelAvanzados As System.Windows.Forms.Panel
    Friend WithEvents panelComun As System.Windows.Forms.Panel
    Friend WithEvents cbAgrupadoPor As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbOrden As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblCategoria As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbCategoria As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbAgrupacion3 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbAgrupacion2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbAgrupacion1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblAgrupacion3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblAgrupacion2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblAgrupacion1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbPersonas As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDesde As DevComponents.DotNetBar.LabelX
    Friend WithEvents panelTitulo As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbRegistrador As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblRegistrador As System.Windows.Forms.Label
    Friend WithEvents cbEventos As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblEvento As System.Windows.Forms.Label
    Friend WithEvents txtEmpresaVisitas As System.Windows.Forms.TextBox
    Friend WithEvents lblEmpresaVisita As System.Windows.Forms.Label
    Friend WithEvents lblDestinoVisita As System.Windows.Forms.Label
    Friend WithEvents cbTipoPersona As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblTipoPersona As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbDestinoVisitas As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents chkExportar As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkPantalla As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkDuplicados As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents dtihasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtiDesde As System.Windows.Forms.DateTimePicker
End Class
