Partial Class FormReportesAsis
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnEntradasSalidas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAnormalidades = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnResumenHoras = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFichaIndividual = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSSJJ = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnHorasEntreFichadas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnEstadisticaAusentismo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPresentismo = New System.Windows.Forms.ToolStripButton()
        Me.panelComun = New System.Windows.Forms.Panel()
        Me.chkPlantilla = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtPlantilla = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbPlantillas = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.dtiHasta = New System.Windows.Forms.DateTimePicker()
        Me.dtiDesde = New System.Windows.Forms.DateTimePicker()
        Me.chkDetalladoPorPersona = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkLetter = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkSaltoPagina = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cbAgrupadoPor = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.cbOrden = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.lblCategoria = New DevComponents.DotNetBar.LabelX()
        Me.cbCategoria = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbAgrupacion3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbAgrupacion2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbAgrupacion1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblAgrupacion3 = New DevComponents.DotNetBar.LabelX()
        Me.lblAgrupacion2 = New DevComponents.DotNetBar.LabelX()
        Me.lblAgrupacion1 = New DevComponents.DotNetBar.LabelX()
        Me.cbPersonas = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.lblDesde = New DevComponents.DotNetBar.LabelX()
        Me.chkTotalParcial = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblProcesando = New DevComponents.DotNetBar.LabelX()
        Me.panelAvanzados = New System.Windows.Forms.Panel()
        Me.chkConFichadas = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHelio = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkFichaInfPausas = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkAgruparExpo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lvJustificaciones = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chkResHoInfReducido = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cbFormatoHoras = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblFormatoHoras = New DevComponents.DotNetBar.LabelX()
        Me.chkFichaInfNoc = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkFormatoAsisPro = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkFormatoSimple = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkConHorario = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cbDetalleExpo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbFormatoExpo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblTipoExpo = New DevComponents.DotNetBar.LabelX()
        Me.lblFormato = New DevComponents.DotNetBar.LabelX()
        Me.chkPantalla = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkExportarArchivo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtSSJJArchivoDestino = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSSJJArchivoDestino = New DevComponents.DotNetBar.LabelX()
        Me.cbEstadoAnormalidad = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblEstadoAnormalidad = New DevComponents.DotNetBar.LabelX()
        Me.cbJustificacion = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblJustificacion = New DevComponents.DotNetBar.LabelX()
        Me.cbAnormalidad = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblAnormalidad = New DevComponents.DotNetBar.LabelX()
        Me.panelTitulo = New System.Windows.Forms.Panel()
        Me.lblTitulo = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnReporte = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.imgProcesando = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelComun.SuspendLayout()
        Me.panelAvanzados.SuspendLayout()
        Me.panelTitulo.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.imgProcesando, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Panel1
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(16, 15)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(267, 678)
        Me.Panel1.TabIndex = 1
        'ToolStrip1
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator8, Me.btnEntradasSalidas, Me.ToolStripSeparator1, Me.btnAnormalidades, Me.ToolStripSeparator2, Me.btnResumenHoras, Me.ToolStripSeparator3, Me.btnFichaIndividual, Me.ToolStripSeparator4, Me.btnSSJJ, Me.ToolStripSeparator6, Me.btnHorasEntreFichadas, Me.ToolStripSeparator7, Me.btnEstadisticaAusentismo, Me.ToolStripSeparator9, Me.btnPresentismo})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(267, 678)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        'ToolStripLabel2
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(265, 20)
        Me.ToolStripLabel2.Text = "SELECCIONE UN REPORTE"
        'ToolStripSeparator8
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(265, 6)
        'btnEntradasSalidas
        Me.btnEntradasSalidas.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnEntradasSalidas.Image = My.Resources.Resources.reporte2
        Me.btnEntradasSalidas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnEntradasSalidas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEntradasSalidas.Name = "btnEntradasSalidas"
        Me.btnEntradasSalidas.Size = New System.Drawing.Size(265, 54)
        Me.btnEntradasSalidas.Text = "Entradas y Salidas"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(265, 6)
        'btnAnormalidades
        Me.btnAnormalidades.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAnormalidades.Image = My.Resources.Resources.parte_diario
        Me.btnAnormalidades.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnormalidades.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAnormalidades.Name = "btnAnormalidades"
        Me.btnAnormalidades.Size = New System.Drawing.Size(265, 54)
        Me.btnAnormalidades.Text = "Parte Diario          "
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(265, 6)
        'btnResumenHoras
        Me.btnResumenHoras.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnResumenHoras.Image = My.Resources.Resources.ResumenHoras
        Me.btnResumenHoras.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnResumenHoras.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnResumenHoras.Name = "btnResumenHoras"
        Me.btnResumenHoras.Size = New System.Drawing.Size(265, 44)
        Me.btnResumenHoras.Text = "Horas a Liquidar"
        Me.btnResumenHoras.ToolTipText = "Resumen de horas a liquidar"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(265, 6)
        'btnFichaIndividual
        Me.btnFichaIndividual.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnFichaIndividual.Image = My.Resources.Resources.FichaIndividual
        Me.btnFichaIndividual.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFichaIndividual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFichaIndividual.Name = "btnFichaIndividual"
        Me.btnFichaIndividual.Size = New System.Drawing.Size(265, 49)
        Me.btnFichaIndividual.Text = "Ficha Individual"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(265, 6)
        'btnSSJJ
        Me.btnSSJJ.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSSJJ.Image = My.Resources.Resources.reporte1b
        Me.btnSSJJ.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSSJJ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSSJJ.Name = "btnSSJJ"
        Me.btnSSJJ.Size = New System.Drawing.Size(265, 58)
        Me.btnSSJJ.Text = "Exportacion a SSJJ"
        Me.btnSSJJ.ToolTipText = "Exportacion a Sueldos y Jornales"
        'ToolStripSeparator6
        Me.ToolStripSeparator6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(265, 6)
        'btnHorasEntreFichadas
        Me.btnHorasEntreFichadas.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnHorasEntreFichadas.Image = My.Resources.Resources.reporte3
        Me.btnHorasEntreFichadas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHorasEntreFichadas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnHorasEntreFichadas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHorasEntreFichadas.Name = "btnHorasEntreFichadas"
        Me.btnHorasEntreFichadas.Size = New System.Drawing.Size(265, 62)
        Me.btnHorasEntreFichadas.Text = "Hs. Entre Fichadas"
        Me.btnHorasEntreFichadas.ToolTipText = "Calcula horas entre cada par de fichadas"
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(265, 6)
        'btnEstadisticaAusentismo
        Me.btnEstadisticaAusentismo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnEstadisticaAusentismo.Image = My.Resources.Resources.estadisticas
        Me.btnEstadisticaAusentismo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnEstadisticaAusentismo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEstadisticaAusentismo.Name = "btnEstadisticaAusentismo"
        Me.btnEstadisticaAusentismo.Size = New System.Drawing.Size(265, 61)
        Me.btnEstadisticaAusentismo.Text = "Estadistica Ausentismo"
        Me.btnEstadisticaAusentismo.ToolTipText = "Emite una estadistica del ausentismo"
        'ToolStripSeparator9
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(265, 6)
        'btnPresentismo
        Me.btnPresentismo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPresentismo.Image = My.Resources.Resources.estadisticas5
        Me.btnPresentismo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPresentismo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPresentismo.Name = "btnPresentismo"
        Me.btnPresentismo.Size = New System.Drawing.Size(265, 61)
        Me.btnPresentismo.Text = "Estadistica Presentismo"
        'panelComun
        Me.panelComun.BackColor = System.Drawing.SystemColors.Control
        Me.panelComun.Controls.Add(Me.chkPlantilla)
        Me.panelComun.Controls.Add(Me.txtPlantilla)
        Me.panelComun.Controls.Add(Me.cbPlantillas)
        Me.panelComun.Controls.Add(Me.LabelX3)
        Me.panelComun.Controls.Add(Me.dtiHasta)
        Me.panelComun.Controls.Add(Me.dtiDesde)
        Me.panelComun.Controls.Add(Me.chkDetalladoPorPersona)
        Me.panelComun.Controls.Add(Me.chkLetter)
        Me.panelComun.Controls.Add(Me.chkSaltoPagina)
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
        Me.panelComun.Location = New System.Drawing.Point(291, 54)
        Me.panelComun.Margin = New System.Windows.Forms.Padding(4)
        Me.panelComun.Name = "panelComun"
        Me.panelComun.Size = New System.Drawing.Size(539, 334)
        Me.panelComun.TabIndex = 2
        'chkPlantilla
        Me.chkPlantilla.AutoSize = True
        Me.chkPlantilla.Location = New System.Drawing.Point(278, 271)
        Me.chkPlantilla.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPlantilla.Name = "chkPlantilla"
        Me.chkPlantilla.Size = New System.Drawing.Size(119, 17)
        Me.chkPlantilla.TabIndex = 40
        Me.chkPlantilla.Text = "Guardar Plantilla"
        'txtPlantilla
        Me.txtPlantilla.Border.Class = "TextBoxBorder"
        Me.txtPlantilla.Location = New System.Drawing.Point(278, 290)
        Me.txtPlantilla.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPlantilla.Name = "txtPlantilla"
        Me.txtPlantilla.Size = New System.Drawing.Size(240, 22)
        Me.txtPlantilla.TabIndex = 25
        'cbPlantillas
        Me.cbPlantillas.DisplayMember = "Text"
        Me.cbPlantillas.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbPlantillas.FormattingEnabled = True
        Me.cbPlantillas.ItemHeight = 14
        Me.cbPlantillas.Location = New System.Drawing.Point(278, 235)
        Me.cbPlantillas.Margin = New System.Windows.Forms.Padding(4)
        Me.cbPlantillas.Name = "cbPlantillas"
        Me.cbPlantillas.Size = New System.Drawing.Size(240, 20)
        Me.cbPlantillas.TabIndex = 23
        'LabelX3
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(277, 217)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(84, 17)
        Me.LabelX3.TabIndex = 22
        Me.LabelX3.Text = "Elegir plantilla"
        'dtiHasta
        Me.dtiHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtiHasta.Location = New System.Drawing.Point(366, 18)
        Me.dtiHasta.Name = "dtiHasta"
        Me.dtiHasta.Size = New System.Drawing.Size(152, 22)
        Me.dtiHasta.TabIndex = 21
        'dtiDesde
        Me.dtiDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtiDesde.Location = New System.Drawing.Point(117, 18)
        Me.dtiDesde.Name = "dtiDesde"
        Me.dtiDesde.Size = New System.Drawing.Size(131, 22)
        Me.dtiDesde.TabIndex = 20
        'chkDetalladoPorPersona
        Me.chkDetalladoPorPersona.Location = New System.Drawing.Point(23, 281)
        Me.chkDetalladoPorPersona.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDetalladoPorPersona.Name = "chkDetalladoPorPersona"
        Me.chkDetalladoPorPersona.Size = New System.Drawing.Size(243, 27)
        Me.chkDetalladoPorPersona.TabIndex = 19
        Me.chkDetalladoPorPersona.Text = "Detallado por persona"
        'chkLetter
        Me.chkLetter.Location = New System.Drawing.Point(24, 295)
        Me.chkLetter.Margin = New System.Windows.Forms.Padding(4)
        Me.chkLetter.Name = "chkLetter"
        Me.chkLetter.Size = New System.Drawing.Size(243, 27)
        Me.chkLetter.TabIndex = 18
        Me.chkLetter.Text = "Formato Letter"
        'chkSaltoPagina
        Me.chkSaltoPagina.Location = New System.Drawing.Point(23, 267)
        Me.chkSaltoPagina.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSaltoPagina.Name = "chkSaltoPagina"
        Me.chkSaltoPagina.Size = New System.Drawing.Size(243, 27)
        Me.chkSaltoPagina.TabIndex = 17
        Me.chkSaltoPagina.Text = "Salto de pagina por grupo"
        'cbAgrupadoPor
        Me.cbAgrupadoPor.DisplayMember = "Text"
        Me.cbAgrupadoPor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupadoPor.FormattingEnabled = True
        Me.cbAgrupadoPor.ItemHeight = 14
        Me.cbAgrupadoPor.Location = New System.Drawing.Point(276, 182)
        Me.cbAgrupadoPor.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAgrupadoPor.Name = "cbAgrupadoPor"
        Me.cbAgrupadoPor.Size = New System.Drawing.Size(240, 20)
        Me.cbAgrupadoPor.TabIndex = 16
        'LabelX5
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Location = New System.Drawing.Point(275, 164)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(81, 17)
        Me.LabelX5.TabIndex = 7
        Me.LabelX5.Text = "Agrupado por"
        'cbOrden
        Me.cbOrden.DisplayMember = "Text"
        Me.cbOrden.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbOrden.FormattingEnabled = True
        Me.cbOrden.ItemHeight = 14
        Me.cbOrden.Location = New System.Drawing.Point(21, 235)
        Me.cbOrden.Margin = New System.Windows.Forms.Padding(4)
        Me.cbOrden.Name = "cbOrden"
        Me.cbOrden.Size = New System.Drawing.Size(228, 20)
        Me.cbOrden.TabIndex = 15
        'LabelX4
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(23, 217)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(39, 17)
        Me.LabelX4.TabIndex = 14
        Me.LabelX4.Text = "Orden"
        'lblCategoria
        Me.lblCategoria.AutoSize = True
        Me.lblCategoria.Location = New System.Drawing.Point(276, 55)
        Me.lblCategoria.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(59, 17)
        Me.lblCategoria.TabIndex = 13
        Me.lblCategoria.Text = "Categoria"
        'cbCategoria
        Me.cbCategoria.DisplayMember = "Text"
        Me.cbCategoria.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbCategoria.FormattingEnabled = True
        Me.cbCategoria.ItemHeight = 14
        Me.cbCategoria.Location = New System.Drawing.Point(276, 74)
        Me.cbCategoria.Margin = New System.Windows.Forms.Padding(4)
        Me.cbCategoria.Name = "cbCategoria"
        Me.cbCategoria.Size = New System.Drawing.Size(240, 20)
        Me.cbCategoria.TabIndex = 12
        'cbAgrupacion3
        Me.cbAgrupacion3.DisplayMember = "Text"
        Me.cbAgrupacion3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupacion3.FormattingEnabled = True
        Me.cbAgrupacion3.ItemHeight = 14
        Me.cbAgrupacion3.Location = New System.Drawing.Point(23, 182)
        Me.cbAgrupacion3.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAgrupacion3.Name = "cbAgrupacion3"
        Me.cbAgrupacion3.Size = New System.Drawing.Size(227, 20)
        Me.cbAgrupacion3.TabIndex = 11
        'cbAgrupacion2
        Me.cbAgrupacion2.DisplayMember = "Text"
        Me.cbAgrupacion2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupacion2.FormattingEnabled = True
        Me.cbAgrupacion2.ItemHeight = 14
        Me.cbAgrupacion2.Location = New System.Drawing.Point(276, 127)
        Me.cbAgrupacion2.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAgrupacion2.Name = "cbAgrupacion2"
        Me.cbAgrupacion2.Size = New System.Drawing.Size(240, 20)
        Me.cbAgrupacion2.TabIndex = 10
        'cbAgrupacion1
        Me.cbAgrupacion1.DisplayMember = "Text"
        Me.cbAgrupacion1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupacion1.FormattingEnabled = True
        Me.cbAgrupacion1.ItemHeight = 14
        Me.cbAgrupacion1.Location = New System.Drawing.Point(23, 127)
        Me.cbAgrupacion1.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAgrupacion1.Name = "cbAgrupacion1"
        Me.cbAgrupacion1.Size = New System.Drawing.Size(227, 20)
        Me.cbAgrupacion1.TabIndex = 9
        'lblAgrupacion3
        Me.lblAgrupacion3.AutoSize = True
        Me.lblAgrupacion3.Location = New System.Drawing.Point(23, 162)
        Me.lblAgrupacion3.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAgrupacion3.Name = "lblAgrupacion3"
        Me.lblAgrupacion3.Size = New System.Drawing.Size(89, 17)
        Me.lblAgrupacion3.TabIndex = 8
        Me.lblAgrupacion3.Text = "lblAgrupacion3"
        'lblAgrupacion2
        Me.lblAgrupacion2.AutoSize = True
        Me.lblAgrupacion2.Location = New System.Drawing.Point(276, 110)
        Me.lblAgrupacion2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAgrupacion2.Name = "lblAgrupacion2"
        Me.lblAgrupacion2.Size = New System.Drawing.Size(89, 17)
        Me.lblAgrupacion2.TabIndex = 7
        Me.lblAgrupacion2.Text = "lblAgrupacion2"
        'lblAgrupacion1
        Me.lblAgrupacion1.AutoSize = True
        Me.lblAgrupacion1.Location = New System.Drawing.Point(23, 110)
        Me.lblAgrupacion1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAgrupacion1.Name = "lblAgrupacion1"
        Me.lblAgrupacion1.Size = New System.Drawing.Size(89, 17)
        Me.lblAgrupacion1.TabIndex = 6
        Me.lblAgrupacion1.Text = "lblAgrupacion1"
        'cbPersonas
        Me.cbPersonas.DisplayMember = "Text"
        Me.cbPersonas.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbPersonas.FormattingEnabled = True
        Me.cbPersonas.ItemHeight = 14
        Me.cbPersonas.Location = New System.Drawing.Point(21, 74)
        Me.cbPersonas.Margin = New System.Windows.Forms.Padding(4)
        Me.cbPersonas.Name = "cbPersonas"
        Me.cbPersonas.Size = New System.Drawing.Size(227, 20)
        Me.cbPersonas.TabIndex = 5
        'LabelX2
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(23, 57)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(51, 17)
        Me.LabelX2.TabIndex = 4
        Me.LabelX2.Text = "Persona"
        'LabelX1
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(276, 25)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(74, 17)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Fecha hasta"
        'lblDesde
        Me.lblDesde.AutoSize = True
        Me.lblDesde.Location = New System.Drawing.Point(23, 25)
        Me.lblDesde.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDesde.Name = "lblDesde"
        Me.lblDesde.Size = New System.Drawing.Size(78, 17)
        Me.lblDesde.TabIndex = 0
        Me.lblDesde.Text = "Fecha desde"
        'chkTotalParcial
        Me.chkTotalParcial.Location = New System.Drawing.Point(23, 23)
        Me.chkTotalParcial.Margin = New System.Windows.Forms.Padding(4)
        Me.chkTotalParcial.Name = "chkTotalParcial"
        Me.chkTotalParcial.Size = New System.Drawing.Size(216, 22)
        Me.chkTotalParcial.TabIndex = 17
        Me.chkTotalParcial.Text = "Total Parcial por Semana"
        'lblProcesando
        Me.lblProcesando.AutoSize = True
        Me.lblProcesando.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblProcesando.Location = New System.Drawing.Point(9, 42)
        Me.lblProcesando.Margin = New System.Windows.Forms.Padding(4)
        Me.lblProcesando.Name = "lblProcesando"
        Me.lblProcesando.Size = New System.Drawing.Size(90, 17)
        Me.lblProcesando.TabIndex = 6
        Me.lblProcesando.Text = "Procesando ...."
        'panelAvanzados
        Me.panelAvanzados.BackColor = System.Drawing.SystemColors.Control
        Me.panelAvanzados.Controls.Add(Me.chkConFichadas)
        Me.panelAvanzados.Controls.Add(Me.chkHelio)
        Me.panelAvanzados.Controls.Add(Me.chkFichaInfPausas)
        Me.panelAvanzados.Controls.Add(Me.chkAgruparExpo)
        Me.panelAvanzados.Controls.Add(Me.lvJustificaciones)
        Me.panelAvanzados.Controls.Add(Me.chkResHoInfReducido)
        Me.panelAvanzados.Controls.Add(Me.cbFormatoHoras)
        Me.panelAvanzados.Controls.Add(Me.lblFormatoHoras)
        Me.panelAvanzados.Controls.Add(Me.chkFichaInfNoc)
        Me.panelAvanzados.Controls.Add(Me.chkFormatoAsisPro)
        Me.panelAvanzados.Controls.Add(Me.chkFormatoSimple)
        Me.panelAvanzados.Controls.Add(Me.chkConHorario)
        Me.panelAvanzados.Controls.Add(Me.cbDetalleExpo)
        Me.panelAvanzados.Controls.Add(Me.cbFormatoExpo)
        Me.panelAvanzados.Controls.Add(Me.lblTipoExpo)
        Me.panelAvanzados.Controls.Add(Me.lblFormato)
        Me.panelAvanzados.Controls.Add(Me.chkPantalla)
        Me.panelAvanzados.Controls.Add(Me.chkExportarArchivo)
        Me.panelAvanzados.Controls.Add(Me.txtSSJJArchivoDestino)
        Me.panelAvanzados.Controls.Add(Me.lblSSJJArchivoDestino)
        Me.panelAvanzados.Controls.Add(Me.cbEstadoAnormalidad)
        Me.panelAvanzados.Controls.Add(Me.lblEstadoAnormalidad)
        Me.panelAvanzados.Controls.Add(Me.chkTotalParcial)
        Me.panelAvanzados.Controls.Add(Me.cbJustificacion)
        Me.panelAvanzados.Controls.Add(Me.lblJustificacion)
        Me.panelAvanzados.Controls.Add(Me.cbAnormalidad)
        Me.panelAvanzados.Controls.Add(Me.lblAnormalidad)
        Me.panelAvanzados.Location = New System.Drawing.Point(291, 395)
        Me.panelAvanzados.Margin = New System.Windows.Forms.Padding(4)
        Me.panelAvanzados.Name = "panelAvanzados"
        Me.panelAvanzados.Size = New System.Drawing.Size(539, 183)
        Me.panelAvanzados.TabIndex = 3
        'chkConFichadas
        Me.chkConFichadas.Location = New System.Drawing.Point(24, 28)
        Me.chkConFichadas.Margin = New System.Windows.Forms.Padding(4)
        Me.chkConFichadas.Name = "chkConFichadas"
        Me.chkConFichadas.Size = New System.Drawing.Size(216, 17)
        Me.chkConFichadas.TabIndex = 41
        Me.chkConFichadas.Text = "Solo personas con fichadas"
        Me.chkConFichadas.Visible = False
        'chkHelio
        Me.chkHelio.AutoSize = True
        Me.chkHelio.Location = New System.Drawing.Point(25, 48)
        Me.chkHelio.Margin = New System.Windows.Forms.Padding(4)
        Me.chkHelio.Name = "chkHelio"
        Me.chkHelio.Size = New System.Drawing.Size(156, 17)
        Me.chkHelio.TabIndex = 40
        Me.chkHelio.Text = "Version Velmelio Pharma"
        Me.chkHelio.Visible = False
        'chkFichaInfPausas
        Me.chkFichaInfPausas.AutoSize = True
        Me.chkFichaInfPausas.Location = New System.Drawing.Point(25, 76)
        Me.chkFichaInfPausas.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFichaInfPausas.Name = "chkFichaInfPausas"
        Me.chkFichaInfPausas.Size = New System.Drawing.Size(144, 17)
        Me.chkFichaInfPausas.TabIndex = 39
        Me.chkFichaInfPausas.Text = "Detalle diario pausas"
        'chkAgruparExpo
        Me.chkAgruparExpo.AutoSize = True
        Me.chkAgruparExpo.Location = New System.Drawing.Point(23, 65)
        Me.chkAgruparExpo.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAgruparExpo.Name = "chkAgruparExpo"
        Me.chkAgruparExpo.Size = New System.Drawing.Size(169, 17)
        Me.chkAgruparExpo.TabIndex = 38
        Me.chkAgruparExpo.Text = "Agrupar por Codigo Expo"
        'lvJustificaciones
        Me.lvJustificaciones.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvJustificaciones.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvJustificaciones.Location = New System.Drawing.Point(227, 32)
        Me.lvJustificaciones.Margin = New System.Windows.Forms.Padding(4)
        Me.lvJustificaciones.Name = "lvJustificaciones"
        Me.lvJustificaciones.Size = New System.Drawing.Size(287, 136)
        Me.lvJustificaciones.TabIndex = 37
        Me.lvJustificaciones.UseCompatibleStateImageBehavior = False
        Me.lvJustificaciones.View = System.Windows.Forms.View.Details
        'ColumnHeader1
        Me.ColumnHeader1.Width = 190
        'chkResHoInfReducido
        Me.chkResHoInfReducido.AutoSize = True
        Me.chkResHoInfReducido.Location = New System.Drawing.Point(25, 23)
        Me.chkResHoInfReducido.Margin = New System.Windows.Forms.Padding(4)
        Me.chkResHoInfReducido.Name = "chkResHoInfReducido"
        Me.chkResHoInfReducido.Size = New System.Drawing.Size(120, 17)
        Me.chkResHoInfReducido.TabIndex = 36
        Me.chkResHoInfReducido.Text = "Version reducida"
        Me.chkResHoInfReducido.Visible = False
        'cbFormatoHoras
        Me.cbFormatoHoras.DisplayMember = "Text"
        Me.cbFormatoHoras.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbFormatoHoras.Enabled = False
        Me.cbFormatoHoras.FormattingEnabled = True
        Me.cbFormatoHoras.ItemHeight = 14
        Me.cbFormatoHoras.Location = New System.Drawing.Point(416, 47)
        Me.cbFormatoHoras.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFormatoHoras.Name = "cbFormatoHoras"
        Me.cbFormatoHoras.Size = New System.Drawing.Size(101, 20)
        Me.cbFormatoHoras.TabIndex = 35
        'lblFormatoHoras
        Me.lblFormatoHoras.AutoSize = True
        Me.lblFormatoHoras.Location = New System.Drawing.Point(275, 50)
        Me.lblFormatoHoras.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFormatoHoras.Name = "lblFormatoHoras"
        Me.lblFormatoHoras.Size = New System.Drawing.Size(87, 17)
        Me.lblFormatoHoras.TabIndex = 34
        Me.lblFormatoHoras.Text = "Formato horas"
        'chkFichaInfNoc
        Me.chkFichaInfNoc.AutoSize = True
        Me.chkFichaInfNoc.Location = New System.Drawing.Point(25, 53)
        Me.chkFichaInfNoc.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFichaInfNoc.Name = "chkFichaInfNoc"
        Me.chkFichaInfNoc.Size = New System.Drawing.Size(161, 17)
        Me.chkFichaInfNoc.TabIndex = 33
        Me.chkFichaInfNoc.Text = "Detalle diario Nocturnas"
        'chkFormatoAsisPro
        Me.chkFormatoAsisPro.Location = New System.Drawing.Point(391, 106)
        Me.chkFormatoAsisPro.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFormatoAsisPro.Name = "chkFormatoAsisPro"
        Me.chkFormatoAsisPro.Size = New System.Drawing.Size(144, 17)
        Me.chkFormatoAsisPro.TabIndex = 32
        Me.chkFormatoAsisPro.Text = "Formato Asis Pro"
        Me.chkFormatoAsisPro.Visible = False
        'chkFormatoSimple
        Me.chkFormatoSimple.Location = New System.Drawing.Point(247, 106)
        Me.chkFormatoSimple.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFormatoSimple.Name = "chkFormatoSimple"
        Me.chkFormatoSimple.Size = New System.Drawing.Size(144, 17)
        Me.chkFormatoSimple.TabIndex = 31
        Me.chkFormatoSimple.Text = "Formato simple"
        Me.chkFormatoSimple.Visible = False
        'chkConHorario
        Me.chkConHorario.Location = New System.Drawing.Point(23, 106)
        Me.chkConHorario.Margin = New System.Windows.Forms.Padding(4)
        Me.chkConHorario.Name = "chkConHorario"
        Me.chkConHorario.Size = New System.Drawing.Size(216, 17)
        Me.chkConHorario.TabIndex = 30
        Me.chkConHorario.Text = "Solo personas con horario"
        Me.chkConHorario.Visible = False
        'cbDetalleExpo
        Me.cbDetalleExpo.DisplayMember = "Text"
        Me.cbDetalleExpo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbDetalleExpo.FormattingEnabled = True
        Me.cbDetalleExpo.ItemHeight = 14
        Me.cbDetalleExpo.Location = New System.Drawing.Point(416, 47)
        Me.cbDetalleExpo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbDetalleExpo.Name = "cbDetalleExpo"
        Me.cbDetalleExpo.Size = New System.Drawing.Size(100, 20)
        Me.cbDetalleExpo.TabIndex = 29
        'cbFormatoExpo
        Me.cbFormatoExpo.DisplayMember = "Text"
        Me.cbFormatoExpo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbFormatoExpo.DropDownWidth = 110
        Me.cbFormatoExpo.FormattingEnabled = True
        Me.cbFormatoExpo.ItemHeight = 14
        Me.cbFormatoExpo.Location = New System.Drawing.Point(416, 21)
        Me.cbFormatoExpo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFormatoExpo.Name = "cbFormatoExpo"
        Me.cbFormatoExpo.Size = New System.Drawing.Size(101, 20)
        Me.cbFormatoExpo.TabIndex = 28
        'lblTipoExpo
        Me.lblTipoExpo.AutoSize = True
        Me.lblTipoExpo.Location = New System.Drawing.Point(276, 52)
        Me.lblTipoExpo.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTipoExpo.Name = "lblTipoExpo"
        Me.lblTipoExpo.Size = New System.Drawing.Size(43, 17)
        Me.lblTipoExpo.TabIndex = 27
        Me.lblTipoExpo.Text = "Detalle"
        'lblFormato
        Me.lblFormato.AutoSize = True
        Me.lblFormato.Location = New System.Drawing.Point(276, 23)
        Me.lblFormato.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFormato.Name = "lblFormato"
        Me.lblFormato.Size = New System.Drawing.Size(96, 17)
        Me.lblFormato.TabIndex = 26
        Me.lblFormato.Text = "Formato reporte"
        'chkPantalla
        Me.chkPantalla.Location = New System.Drawing.Point(23, 43)
        Me.chkPantalla.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPantalla.Name = "chkPantalla"
        Me.chkPantalla.Size = New System.Drawing.Size(177, 16)
        Me.chkPantalla.TabIndex = 25
        Me.chkPantalla.Text = "Mostrar por pantalla"
        'chkExportarArchivo
        Me.chkExportarArchivo.Location = New System.Drawing.Point(24, 16)
        Me.chkExportarArchivo.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExportarArchivo.Name = "chkExportarArchivo"
        Me.chkExportarArchivo.Size = New System.Drawing.Size(160, 20)
        Me.chkExportarArchivo.TabIndex = 24
        Me.chkExportarArchivo.Text = "Exportar Archivo"
        'txtSSJJArchivoDestino
        Me.txtSSJJArchivoDestino.Border.Class = "TextBoxBorder"
        Me.txtSSJJArchivoDestino.Location = New System.Drawing.Point(23, 111)
        Me.txtSSJJArchivoDestino.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSSJJArchivoDestino.Name = "txtSSJJArchivoDestino"
        Me.txtSSJJArchivoDestino.Size = New System.Drawing.Size(495, 22)
        Me.txtSSJJArchivoDestino.TabIndex = 23
        'lblSSJJArchivoDestino
        Me.lblSSJJArchivoDestino.AutoSize = True
        Me.lblSSJJArchivoDestino.Location = New System.Drawing.Point(24, 91)
        Me.lblSSJJArchivoDestino.Margin = New System.Windows.Forms.Padding(4)
        Me.lblSSJJArchivoDestino.Name = "lblSSJJArchivoDestino"
        Me.lblSSJJArchivoDestino.Size = New System.Drawing.Size(91, 17)
        Me.lblSSJJArchivoDestino.TabIndex = 22
        Me.lblSSJJArchivoDestino.Text = "Archivo destino"
        'cbEstadoAnormalidad
        Me.cbEstadoAnormalidad.DisplayMember = "Text"
        Me.cbEstadoAnormalidad.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbEstadoAnormalidad.FormattingEnabled = True
        Me.cbEstadoAnormalidad.ItemHeight = 14
        Me.cbEstadoAnormalidad.Location = New System.Drawing.Point(173, 76)
        Me.cbEstadoAnormalidad.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEstadoAnormalidad.Name = "cbEstadoAnormalidad"
        Me.cbEstadoAnormalidad.Size = New System.Drawing.Size(216, 20)
        Me.cbEstadoAnormalidad.TabIndex = 19
        'lblEstadoAnormalidad
        Me.lblEstadoAnormalidad.AutoSize = True
        Me.lblEstadoAnormalidad.Location = New System.Drawing.Point(24, 82)
        Me.lblEstadoAnormalidad.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEstadoAnormalidad.Name = "lblEstadoAnormalidad"
        Me.lblEstadoAnormalidad.Size = New System.Drawing.Size(120, 17)
        Me.lblEstadoAnormalidad.TabIndex = 18
        Me.lblEstadoAnormalidad.Text = "Estado Anormalidad"
        Me.lblEstadoAnormalidad.Visible = False
        'cbJustificacion
        Me.cbJustificacion.DisplayMember = "Text"
        Me.cbJustificacion.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJustificacion.FormattingEnabled = True
        Me.cbJustificacion.ItemHeight = 14
        Me.cbJustificacion.Location = New System.Drawing.Point(173, 49)
        Me.cbJustificacion.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJustificacion.Name = "cbJustificacion"
        Me.cbJustificacion.Size = New System.Drawing.Size(216, 20)
        Me.cbJustificacion.TabIndex = 15
        'lblJustificacion
        Me.lblJustificacion.AutoSize = True
        Me.lblJustificacion.Location = New System.Drawing.Point(231, 6)
        Me.lblJustificacion.Margin = New System.Windows.Forms.Padding(4)
        Me.lblJustificacion.Name = "lblJustificacion"
        Me.lblJustificacion.Size = New System.Drawing.Size(74, 17)
        Me.lblJustificacion.TabIndex = 14
        Me.lblJustificacion.Text = "Justificacion"
        'cbAnormalidad
        Me.cbAnormalidad.DisplayMember = "Text"
        Me.cbAnormalidad.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAnormalidad.FormattingEnabled = True
        Me.cbAnormalidad.ItemHeight = 14
        Me.cbAnormalidad.Location = New System.Drawing.Point(173, 22)
        Me.cbAnormalidad.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAnormalidad.Name = "cbAnormalidad"
        Me.cbAnormalidad.Size = New System.Drawing.Size(216, 20)
        Me.cbAnormalidad.TabIndex = 13
        'lblAnormalidad
        Me.lblAnormalidad.AutoSize = True
        Me.lblAnormalidad.Location = New System.Drawing.Point(20, 6)
        Me.lblAnormalidad.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAnormalidad.Name = "lblAnormalidad"
        Me.lblAnormalidad.Size = New System.Drawing.Size(76, 17)
        Me.lblAnormalidad.TabIndex = 12
        Me.lblAnormalidad.Text = "Anormalidad"
        'panelTitulo
        Me.panelTitulo.BackColor = System.Drawing.SystemColors.ControlDark
        Me.panelTitulo.Controls.Add(Me.lblTitulo)
        Me.panelTitulo.Controls.Add(Me.LabelX6)
        Me.panelTitulo.Location = New System.Drawing.Point(291, 15)
        Me.panelTitulo.Margin = New System.Windows.Forms.Padding(4)
        Me.panelTitulo.Name = "panelTitulo"
        Me.panelTitulo.Size = New System.Drawing.Size(539, 33)
        Me.panelTitulo.TabIndex = 4
        'lblTitulo
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(219, 7)
        Me.lblTitulo.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(221, 21)
        Me.lblTitulo.TabIndex = 16
        Me.lblTitulo.Text = "Esta por emitir un reporte de"
        'LabelX6
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Location = New System.Drawing.Point(23, 11)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(167, 17)
        Me.LabelX6.TabIndex = 15
        Me.LabelX6.Text = "Esta por emitir un reporte de"
        'Panel2
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.lblProcesando)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Controls.Add(Me.imgProcesando)
        Me.Panel2.Location = New System.Drawing.Point(291, 586)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(539, 102)
        Me.Panel2.TabIndex = 6
        'ToolStrip2
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnReporte, Me.ToolStripSeparator5, Me.btnSalir})
        Me.ToolStrip2.Location = New System.Drawing.Point(237, 6)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(301, 90)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        'btnReporte
        Me.btnReporte.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnReporte.Image = My.Resources.Resources.editar11
        Me.btnReporte.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnReporte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReporte.Name = "btnReporte"
        Me.btnReporte.Size = New System.Drawing.Size(112, 87)
        Me.btnReporte.Text = "Generar"
        'ToolStripSeparator5
        Me.ToolStripSeparator5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 90)
        'btnSalir
        Me.btnSalir.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSalir.Image = My.Resources.Resources.salir11
        Me.btnSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(88, 87)
        Me.btnSalir.Text = "Salir"
        'imgProcesando
        Me.imgProcesando.Image = My.Resources.Resources.engranajes
        Me.imgProcesando.Location = New System.Drawing.Point(113, 12)
        Me.imgProcesando.Margin = New System.Windows.Forms.Padding(4)
        Me.imgProcesando.Name = "imgProcesando"
        Me.imgProcesando.Size = New System.Drawing.Size(88, 74)
        Me.imgProcesando.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgProcesando.TabIndex = 6
        Me.imgProcesando.TabStop = False
        'FormReportesAsis
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(841, 696)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.panelTitulo)
        Me.Controls.Add(Me.panelAvanzados)
        Me.Controls.Add(Me.panelComun)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormReportesAsis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reportes de Asistencia"
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelComun.ResumeLayout(False)
        Me.panelComun.PerformLayout()
        Me.panelAvanzados.ResumeLayout(False)
        Me.panelAvanzados.PerformLayout()
        Me.panelTitulo.ResumeLayout(False)
        Me.panelTitulo.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.imgProcesando, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
