Partial Class formMMD
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmAgregar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmCalcular = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.JustifcaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmPersona = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmLegajo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LabelX46 = New DevComponents.DotNetBar.LabelX()
        Me.txtObservacion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.panelDatos = New System.Windows.Forms.Panel()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.txtHorasFijas = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.cbTipoHorario = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.chkPrimeraUltima = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkSabadoIngles = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkManana = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkCruceDia = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkFeriado = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkFeriadoNormales = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkFeriadoExtras = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.txtCambioDia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.lblCambioDia = New DevComponents.DotNetBar.LabelX()
        Me.lblFecha = New DevComponents.DotNetBar.LabelX()
        Me.chkExtras = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cbCalculo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblDia = New DevComponents.DotNetBar.LabelX()
        Me.lblCalculo = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.cbDescontarPausa = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblDescontarPausa = New DevComponents.DotNetBar.LabelX()
        Me.lblTarjeta = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.lblCategoria = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.lblLegajo = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.lblEmpleado = New DevComponents.DotNetBar.LabelX()
        Me.intTolS2 = New DevComponents.Editors.IntegerInput()
        Me.intTolE2 = New DevComponents.Editors.IntegerInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.intTolS1 = New DevComponents.Editors.IntegerInput()
        Me.lblHorario = New DevComponents.DotNetBar.LabelX()
        Me.intTolE1 = New DevComponents.Editors.IntegerInput()
        Me.lblTolS2 = New DevComponents.DotNetBar.LabelX()
        Me.lblTolE1 = New DevComponents.DotNetBar.LabelX()
        Me.lblTolE2 = New DevComponents.DotNetBar.LabelX()
        Me.lblTolS1 = New DevComponents.DotNetBar.LabelX()
        Me.panelJustificaciones = New System.Windows.Forms.Panel()
        Me.cbJustificacion4 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbJustificacion3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbJustificacion2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbJustificacion1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.panelAnormalidades = New System.Windows.Forms.Panel()
        Me.lblAnor4 = New DevComponents.DotNetBar.LabelX()
        Me.lblAnor3 = New DevComponents.DotNetBar.LabelX()
        Me.lblAnor2 = New DevComponents.DotNetBar.LabelX()
        Me.lblAnor1 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtPremio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtReales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblReales = New DevComponents.DotNetBar.LabelX()
        Me.txtNocturnasFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblNocturnasFeriado = New DevComponents.DotNetBar.LabelX()
        Me.txtNocturnasExtras3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblNocturnasExtras3 = New DevComponents.DotNetBar.LabelX()
        Me.txtNocturnasExtras2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblNocturnasExtras2 = New DevComponents.DotNetBar.LabelX()
        Me.txtNocturnasExtras1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblNocturnasExtras1 = New DevComponents.DotNetBar.LabelX()
        Me.txtNocturnasNormales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblNOcturnasNormales = New DevComponents.DotNetBar.LabelX()
        Me.lblPremio = New DevComponents.DotNetBar.LabelX()
        Me.txtNocturnas = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblNocturnas = New DevComponents.DotNetBar.LabelX()
        Me.txtFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblFeriado = New DevComponents.DotNetBar.LabelX()
        Me.txtExtras3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblExtras3 = New DevComponents.DotNetBar.LabelX()
        Me.txtExtras2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblExtras2 = New DevComponents.DotNetBar.LabelX()
        Me.txtExtras1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblExtras1 = New DevComponents.DotNetBar.LabelX()
        Me.txtNormales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX49 = New DevComponents.DotNetBar.LabelX()
        Me.txtDescuento = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDescuento = New DevComponents.DotNetBar.LabelX()
        Me.txtPosibles = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblPosibles = New DevComponents.DotNetBar.LabelX()
        Me.txtAnticipado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblAnticipada = New DevComponents.DotNetBar.LabelX()
        Me.txtTarde = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblTarde = New DevComponents.DotNetBar.LabelX()
        Me.txtAusente = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblAusente = New DevComponents.DotNetBar.LabelX()
        Me.txtPausaExceso = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblPausaExceso = New DevComponents.DotNetBar.LabelX()
        Me.txtPausaTiempo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblPausa = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.panelFichadas = New System.Windows.Forms.Panel()
        Me.lvFichadas = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.txtFicS2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtFicE2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtFicS1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtFicE1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.brnCalcular = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAgregar = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.panelPartidoCorrido = New System.Windows.Forms.Panel()
        Me.panelFlexible = New System.Windows.Forms.Panel()
        Me.txtEntradaMinima = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.txtEntradaTope = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.txtCantidad3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbConcepto3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtCantidad2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbConcepto2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtCantidad1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbConcepto1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.cbExtrasP = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbExtrasI = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.cbExtrasA = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtPauS = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtPauE = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblPauS = New DevComponents.DotNetBar.LabelX()
        Me.lblPauE = New DevComponents.DotNetBar.LabelX()
        Me.txtPauT = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExS = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExE = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtS2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtE2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtS1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtE1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblPauT = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.lblS1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lvResultados = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.lblAgrup1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbAgrup1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblAgrup2 = New System.Windows.Forms.ToolStripLabel()
        Me.cbAgrup2 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblAgrup3 = New System.Windows.Forms.ToolStripLabel()
        Me.cbAgrup3 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblxx = New System.Windows.Forms.ToolStripLabel()
        Me.txtApellido = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtNombre = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.cbEstadoAnormalidad = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.panelDatos.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.intTolS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.intTolE2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.intTolS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.intTolE1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelJustificaciones.SuspendLayout()
        Me.ToolStrip7.SuspendLayout()
        Me.panelAnormalidades.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.panelFichadas.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.panelPartidoCorrido.SuspendLayout()
        Me.panelFlexible.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        'Panel1
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.panelDatos)
        Me.Panel1.Controls.Add(Me.panelJustificaciones)
        Me.Panel1.Controls.Add(Me.panelAnormalidades)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.panelFichadas)
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        Me.Panel1.Controls.Add(Me.panelPartidoCorrido)
        Me.Panel1.Location = New System.Drawing.Point(455, 12)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(852, 662)
        Me.Panel1.TabIndex = 0
        'ContextMenuStrip1
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmAgregar, Me.cmBorrar, Me.cmEditar, Me.ToolStripMenuItem1, Me.cmCalcular, Me.ToolStripMenuItem2, Me.cmGrabar, Me.ToolStripSeparator11, Me.JustifcaToolStripMenuItem, Me.ToolStripMenuItem3, Me.cmPersona, Me.cmLegajo, Me.ToolStripMenuItem4, Me.SalirToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(216, 268)
        'cmAgregar
        Me.cmAgregar.Image = My.Resources.Resources.nuevo1
        Me.cmAgregar.Name = "cmAgregar"
        Me.cmAgregar.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.cmAgregar.Size = New System.Drawing.Size(215, 26)
        Me.cmAgregar.Text = "Agregar Fichada"
        'cmBorrar
        Me.cmBorrar.Image = My.Resources.Resources.borrar3
        Me.cmBorrar.Name = "cmBorrar"
        Me.cmBorrar.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.cmBorrar.Size = New System.Drawing.Size(215, 26)
        Me.cmBorrar.Text = "Borrar Fichada"
        'cmEditar
        Me.cmEditar.Image = My.Resources.Resources.editar1
        Me.cmEditar.Name = "cmEditar"
        Me.cmEditar.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.cmEditar.Size = New System.Drawing.Size(215, 26)
        Me.cmEditar.Text = "Editar Fichada"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(212, 6)
        'cmCalcular
        Me.cmCalcular.Image = My.Resources.Resources.ResumenHoras
        Me.cmCalcular.Name = "cmCalcular"
        Me.cmCalcular.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.cmCalcular.Size = New System.Drawing.Size(215, 26)
        Me.cmCalcular.Text = "Calcular"
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(212, 6)
        'cmGrabar
        Me.cmGrabar.Image = My.Resources.Resources.grabar4
        Me.cmGrabar.Name = "cmGrabar"
        Me.cmGrabar.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.cmGrabar.Size = New System.Drawing.Size(215, 26)
        Me.cmGrabar.Text = "Grabar"
        'ToolStripSeparator11
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(212, 6)
        'JustifcaToolStripMenuItem
        Me.JustifcaToolStripMenuItem.Name = "JustifcaToolStripMenuItem"
        Me.JustifcaToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.JustifcaToolStripMenuItem.Size = New System.Drawing.Size(215, 26)
        Me.JustifcaToolStripMenuItem.Text = "Justifca"
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(212, 6)
        'cmPersona
        Me.cmPersona.CheckOnClick = True
        Me.cmPersona.Name = "cmPersona"
        Me.cmPersona.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.cmPersona.Size = New System.Drawing.Size(215, 26)
        Me.cmPersona.Text = "Ver Persona"
        'cmLegajo
        Me.cmLegajo.CheckOnClick = True
        Me.cmLegajo.Name = "cmLegajo"
        Me.cmLegajo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.cmLegajo.Size = New System.Drawing.Size(215, 26)
        Me.cmLegajo.Text = "Ver Legajo"
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(212, 6)
        'SalirToolStripMenuItem
        Me.SalirToolStripMenuItem.Image = My.Resources.Resources.salir11
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(215, 26)
        Me.SalirToolStripMenuItem.Text = "Salir"
        'Panel4
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.LabelX46)
        Me.Panel4.Controls.Add(Me.txtObservacion)
        Me.Panel4.Location = New System.Drawing.Point(0, 620)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(841, 42)
        Me.Panel4.TabIndex = 10
        'LabelX46
        Me.LabelX46.AutoSize = True
        Me.LabelX46.Location = New System.Drawing.Point(4, 16)
        Me.LabelX46.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX46.Name = "LabelX46"
        Me.LabelX46.Size = New System.Drawing.Size(89, 17)
        Me.LabelX46.TabIndex = 1
        Me.LabelX46.Text = "Observaciones"
        'txtObservacion
        Me.txtObservacion.Border.Class = "TextBoxBorder"
        Me.txtObservacion.Location = New System.Drawing.Point(112, 9)
        Me.txtObservacion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.Size = New System.Drawing.Size(717, 26)
        Me.txtObservacion.TabIndex = 0
        'panelDatos
        Me.panelDatos.BackColor = System.Drawing.Color.Silver
        Me.panelDatos.Controls.Add(Me.LabelX11)
        Me.panelDatos.Controls.Add(Me.txtHorasFijas)
        Me.panelDatos.Controls.Add(Me.LabelX16)
        Me.panelDatos.Controls.Add(Me.cbTipoHorario)
        Me.panelDatos.Controls.Add(Me.chkPrimeraUltima)
        Me.panelDatos.Controls.Add(Me.chkSabadoIngles)
        Me.panelDatos.Controls.Add(Me.GroupBox1)
        Me.panelDatos.Controls.Add(Me.LabelX10)
        Me.panelDatos.Controls.Add(Me.txtCambioDia)
        Me.panelDatos.Controls.Add(Me.LabelX6)
        Me.panelDatos.Controls.Add(Me.lblCambioDia)
        Me.panelDatos.Controls.Add(Me.lblFecha)
        Me.panelDatos.Controls.Add(Me.chkExtras)
        Me.panelDatos.Controls.Add(Me.cbCalculo)
        Me.panelDatos.Controls.Add(Me.lblDia)
        Me.panelDatos.Controls.Add(Me.lblCalculo)
        Me.panelDatos.Controls.Add(Me.LabelX3)
        Me.panelDatos.Controls.Add(Me.cbDescontarPausa)
        Me.panelDatos.Controls.Add(Me.lblDescontarPausa)
        Me.panelDatos.Controls.Add(Me.lblTarjeta)
        Me.panelDatos.Controls.Add(Me.LabelX8)
        Me.panelDatos.Controls.Add(Me.lblCategoria)
        Me.panelDatos.Controls.Add(Me.LabelX7)
        Me.panelDatos.Controls.Add(Me.lblLegajo)
        Me.panelDatos.Controls.Add(Me.LabelX5)
        Me.panelDatos.Controls.Add(Me.lblEmpleado)
        Me.panelDatos.Controls.Add(Me.intTolS2)
        Me.panelDatos.Controls.Add(Me.intTolE2)
        Me.panelDatos.Controls.Add(Me.LabelX4)
        Me.panelDatos.Controls.Add(Me.intTolS1)
        Me.panelDatos.Controls.Add(Me.lblHorario)
        Me.panelDatos.Controls.Add(Me.intTolE1)
        Me.panelDatos.Controls.Add(Me.lblTolS2)
        Me.panelDatos.Controls.Add(Me.lblTolE1)
        Me.panelDatos.Controls.Add(Me.lblTolE2)
        Me.panelDatos.Controls.Add(Me.lblTolS1)
        Me.panelDatos.Location = New System.Drawing.Point(4, 48)
        Me.panelDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.panelDatos.Name = "panelDatos"
        Me.panelDatos.Size = New System.Drawing.Size(841, 155)
        Me.panelDatos.TabIndex = 9
        'LabelX11
        Me.LabelX11.AutoSize = True
        Me.LabelX11.Location = New System.Drawing.Point(715, 46)
        Me.LabelX11.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(43, 17)
        Me.LabelX11.TabIndex = 46
        Me.LabelX11.Text = "H.Fijas"
        'txtHorasFijas
        Me.txtHorasFijas.Border.Class = "TextBoxBorder"
        Me.txtHorasFijas.Location = New System.Drawing.Point(769, 44)
        Me.txtHorasFijas.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHorasFijas.Name = "txtHorasFijas"
        Me.txtHorasFijas.Size = New System.Drawing.Size(48, 22)
        Me.txtHorasFijas.TabIndex = 45
        Me.txtHorasFijas.Text = "__:__"
        'LabelX16
        Me.LabelX16.AutoSize = True
        Me.LabelX16.Location = New System.Drawing.Point(559, 76)
        Me.LabelX16.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(74, 17)
        Me.LabelX16.TabIndex = 41
        Me.LabelX16.Text = "Tipo Horario"
        'cbTipoHorario
        Me.cbTipoHorario.DisplayMember = "Text"
        Me.cbTipoHorario.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbTipoHorario.FormattingEnabled = True
        Me.cbTipoHorario.ItemHeight = 14
        Me.cbTipoHorario.Location = New System.Drawing.Point(656, 70)
        Me.cbTipoHorario.Margin = New System.Windows.Forms.Padding(4)
        Me.cbTipoHorario.Name = "cbTipoHorario"
        Me.cbTipoHorario.Size = New System.Drawing.Size(104, 20)
        Me.cbTipoHorario.TabIndex = 40
        'chkPrimeraUltima
        Me.chkPrimeraUltima.AutoSize = True
        Me.chkPrimeraUltima.Location = New System.Drawing.Point(559, 46)
        Me.chkPrimeraUltima.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPrimeraUltima.Name = "chkPrimeraUltima"
        Me.chkPrimeraUltima.Size = New System.Drawing.Size(109, 17)
        Me.chkPrimeraUltima.TabIndex = 39
        Me.chkPrimeraUltima.Text = "Primera Ultima"
        'chkSabadoIngles
        Me.chkSabadoIngles.AutoSize = True
        Me.chkSabadoIngles.Location = New System.Drawing.Point(416, 46)
        Me.chkSabadoIngles.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSabadoIngles.Name = "chkSabadoIngles"
        Me.chkSabadoIngles.Size = New System.Drawing.Size(106, 17)
        Me.chkSabadoIngles.TabIndex = 38
        Me.chkSabadoIngles.Text = "Sabado Ingles"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.chkManana)
        Me.GroupBox1.Controls.Add(Me.chkCruceDia)
        Me.GroupBox1.Controls.Add(Me.chkFeriado)
        Me.GroupBox1.Controls.Add(Me.chkFeriadoNormales)
        Me.GroupBox1.Controls.Add(Me.chkFeriadoExtras)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 25)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(228, 127)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        'chkManana
        Me.chkManana.AutoSize = True
        Me.chkManana.Location = New System.Drawing.Point(8, 98)
        Me.chkManana.Margin = New System.Windows.Forms.Padding(4)
        Me.chkManana.Name = "chkManana"
        Me.chkManana.Size = New System.Drawing.Size(145, 17)
        Me.chkManana.TabIndex = 38
        Me.chkManana.Text = "El feriado es mañana"
        'chkCruceDia
        Me.chkCruceDia.AutoSize = True
        Me.chkCruceDia.Location = New System.Drawing.Point(9, 79)
        Me.chkCruceDia.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCruceDia.Name = "chkCruceDia"
        Me.chkCruceDia.Size = New System.Drawing.Size(127, 17)
        Me.chkCruceDia.TabIndex = 37
        Me.chkCruceDia.Text = "Aplica por jornada"
        'chkFeriado
        Me.chkFeriado.Location = New System.Drawing.Point(8, 14)
        Me.chkFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFeriado.Name = "chkFeriado"
        Me.chkFeriado.Size = New System.Drawing.Size(196, 22)
        Me.chkFeriado.TabIndex = 30
        Me.chkFeriado.Text = "Feriado"
        'chkFeriadoNormales
        Me.chkFeriadoNormales.AutoSize = True
        Me.chkFeriadoNormales.Location = New System.Drawing.Point(8, 36)
        Me.chkFeriadoNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFeriadoNormales.Name = "chkFeriadoNormales"
        Me.chkFeriadoNormales.Size = New System.Drawing.Size(182, 17)
        Me.chkFeriadoNormales.TabIndex = 35
        Me.chkFeriadoNormales.Text = "Disponibles como normales"
        'chkFeriadoExtras
        Me.chkFeriadoExtras.AutoSize = True
        Me.chkFeriadoExtras.Location = New System.Drawing.Point(8, 58)
        Me.chkFeriadoExtras.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFeriadoExtras.Name = "chkFeriadoExtras"
        Me.chkFeriadoExtras.Size = New System.Drawing.Size(166, 17)
        Me.chkFeriadoExtras.TabIndex = 36
        Me.chkFeriadoExtras.Text = "Trabajadas como feriado"
        'LabelX10
        Me.LabelX10.AutoSize = True
        Me.LabelX10.Location = New System.Drawing.Point(16, 9)
        Me.LabelX10.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(22, 17)
        Me.LabelX10.TabIndex = 26
        Me.LabelX10.Text = "Dia"
        'txtCambioDia
        Me.txtCambioDia.Border.Class = "TextBoxBorder"
        Me.txtCambioDia.Enabled = False
        Me.txtCambioDia.Location = New System.Drawing.Point(361, 122)
        Me.txtCambioDia.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCambioDia.Name = "txtCambioDia"
        Me.txtCambioDia.Size = New System.Drawing.Size(48, 22)
        Me.txtCambioDia.TabIndex = 34
        Me.txtCambioDia.Text = "__:__"
        'LabelX6
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Location = New System.Drawing.Point(576, 27)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(39, 17)
        Me.LabelX6.TabIndex = 10
        Me.LabelX6.Text = "Fecha"
        Me.LabelX6.Visible = False
        'lblCambioDia
        Me.lblCambioDia.AutoSize = True
        Me.lblCambioDia.Location = New System.Drawing.Point(253, 127)
        Me.lblCambioDia.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCambioDia.Name = "lblCambioDia"
        Me.lblCambioDia.Size = New System.Drawing.Size(86, 17)
        Me.lblCambioDia.TabIndex = 33
        Me.lblCambioDia.Text = "Cambio de dia"
        'lblFecha
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFecha.Location = New System.Drawing.Point(49, 9)
        Me.lblFecha.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(57, 18)
        Me.lblFecha.TabIndex = 11
        Me.lblFecha.Text = "lblFecha"
        'chkExtras
        Me.chkExtras.AutoSize = True
        Me.chkExtras.Location = New System.Drawing.Point(247, 46)
        Me.chkExtras.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExtras.Name = "chkExtras"
        Me.chkExtras.Size = New System.Drawing.Size(134, 17)
        Me.chkExtras.TabIndex = 32
        Me.chkExtras.Text = "Autorizacion Extras"
        'cbCalculo
        Me.cbCalculo.DisplayMember = "Text"
        Me.cbCalculo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbCalculo.FormattingEnabled = True
        Me.cbCalculo.ItemHeight = 14
        Me.cbCalculo.Location = New System.Drawing.Point(675, 122)
        Me.cbCalculo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbCalculo.Name = "cbCalculo"
        Me.cbCalculo.Size = New System.Drawing.Size(85, 20)
        Me.cbCalculo.TabIndex = 31
        'lblDia
        Me.lblDia.AutoSize = True
        Me.lblDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDia.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblDia.Location = New System.Drawing.Point(636, 27)
        Me.lblDia.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDia.Name = "lblDia"
        Me.lblDia.Size = New System.Drawing.Size(39, 18)
        Me.lblDia.TabIndex = 27
        Me.lblDia.Text = "lblDia"
        Me.lblDia.Visible = False
        'lblCalculo
        Me.lblCalculo.AutoSize = True
        Me.lblCalculo.Location = New System.Drawing.Point(581, 127)
        Me.lblCalculo.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Size = New System.Drawing.Size(75, 17)
        Me.lblCalculo.TabIndex = 24
        Me.lblCalculo.Text = "Tipo Calculo"
        'LabelX3
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(253, 26)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(61, 17)
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Text = "Empleado"
        'cbDescontarPausa
        Me.cbDescontarPausa.DisplayMember = "Text"
        Me.cbDescontarPausa.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbDescontarPausa.FormattingEnabled = True
        Me.cbDescontarPausa.ItemHeight = 14
        Me.cbDescontarPausa.Location = New System.Drawing.Point(367, 122)
        Me.cbDescontarPausa.Margin = New System.Windows.Forms.Padding(4)
        Me.cbDescontarPausa.Name = "cbDescontarPausa"
        Me.cbDescontarPausa.Size = New System.Drawing.Size(115, 20)
        Me.cbDescontarPausa.TabIndex = 23
        'lblDescontarPausa
        Me.lblDescontarPausa.AutoSize = True
        Me.lblDescontarPausa.Location = New System.Drawing.Point(253, 128)
        Me.lblDescontarPausa.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDescontarPausa.Name = "lblDescontarPausa"
        Me.lblDescontarPausa.Size = New System.Drawing.Size(102, 17)
        Me.lblDescontarPausa.TabIndex = 22
        Me.lblDescontarPausa.Text = "Descontar Pausa"
        'lblTarjeta
        Me.lblTarjeta.AutoSize = True
        Me.lblTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTarjeta.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblTarjeta.Location = New System.Drawing.Point(460, 7)
        Me.lblTarjeta.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTarjeta.Name = "lblTarjeta"
        Me.lblTarjeta.Size = New System.Drawing.Size(62, 18)
        Me.lblTarjeta.TabIndex = 9
        Me.lblTarjeta.Text = "lblTarjeta"
        'LabelX8
        Me.LabelX8.AutoSize = True
        Me.LabelX8.Location = New System.Drawing.Point(403, 7)
        Me.LabelX8.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(43, 17)
        Me.LabelX8.TabIndex = 8
        Me.LabelX8.Text = "Tarjeta"
        'lblCategoria
        Me.lblCategoria.AutoSize = True
        Me.lblCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoria.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblCategoria.Location = New System.Drawing.Point(655, 7)
        Me.lblCategoria.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(79, 18)
        Me.lblCategoria.TabIndex = 5
        Me.lblCategoria.Text = "lblCategoria"
        'LabelX7
        Me.LabelX7.AutoSize = True
        Me.LabelX7.Location = New System.Drawing.Point(576, 7)
        Me.LabelX7.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(63, 17)
        Me.LabelX7.TabIndex = 4
        Me.LabelX7.Text = "Categoria:"
        'lblLegajo
        Me.lblLegajo.AutoSize = True
        Me.lblLegajo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegajo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblLegajo.Location = New System.Drawing.Point(315, 6)
        Me.lblLegajo.Margin = New System.Windows.Forms.Padding(4)
        Me.lblLegajo.Name = "lblLegajo"
        Me.lblLegajo.Size = New System.Drawing.Size(60, 18)
        Me.lblLegajo.TabIndex = 3
        Me.lblLegajo.Text = "lblLegjao"
        'LabelX5
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Location = New System.Drawing.Point(255, 6)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(45, 17)
        Me.LabelX5.TabIndex = 2
        Me.LabelX5.Text = "Legajo:"
        'lblEmpleado
        Me.lblEmpleado.AutoSize = True
        Me.lblEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpleado.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblEmpleado.Location = New System.Drawing.Point(331, 26)
        Me.lblEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEmpleado.Name = "lblEmpleado"
        Me.lblEmpleado.Size = New System.Drawing.Size(81, 18)
        Me.lblEmpleado.TabIndex = 1
        Me.lblEmpleado.Text = "lblEmpleado"
        'intTolS2
        Me.intTolS2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.intTolS2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.intTolS2.Location = New System.Drawing.Point(705, 96)
        Me.intTolS2.Margin = New System.Windows.Forms.Padding(4)
        Me.intTolS2.Name = "intTolS2"
        Me.intTolS2.ShowUpDown = True
        Me.intTolS2.Size = New System.Drawing.Size(56, 22)
        Me.intTolS2.TabIndex = 21
        'intTolE2
        Me.intTolE2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.intTolE2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.intTolE2.Location = New System.Drawing.Point(587, 97)
        Me.intTolE2.Margin = New System.Windows.Forms.Padding(4)
        Me.intTolE2.Name = "intTolE2"
        Me.intTolE2.ShowUpDown = True
        Me.intTolE2.Size = New System.Drawing.Size(56, 22)
        Me.intTolE2.TabIndex = 20
        'LabelX4
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(253, 76)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(45, 17)
        Me.LabelX4.TabIndex = 6
        Me.LabelX4.Text = "Horario"
        'intTolS1
        Me.intTolS1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.intTolS1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.intTolS1.Location = New System.Drawing.Point(460, 96)
        Me.intTolS1.Margin = New System.Windows.Forms.Padding(4)
        Me.intTolS1.Name = "intTolS1"
        Me.intTolS1.ShowUpDown = True
        Me.intTolS1.Size = New System.Drawing.Size(56, 22)
        Me.intTolS1.TabIndex = 19
        'lblHorario
        Me.lblHorario.AutoSize = True
        Me.lblHorario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHorario.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblHorario.Location = New System.Drawing.Point(313, 76)
        Me.lblHorario.Margin = New System.Windows.Forms.Padding(4)
        Me.lblHorario.Name = "lblHorario"
        Me.lblHorario.Size = New System.Drawing.Size(64, 18)
        Me.lblHorario.TabIndex = 7
        Me.lblHorario.Text = "lblHorario"
        'intTolE1
        Me.intTolE1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.intTolE1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.intTolE1.Location = New System.Drawing.Point(305, 97)
        Me.intTolE1.Margin = New System.Windows.Forms.Padding(4)
        Me.intTolE1.Name = "intTolE1"
        Me.intTolE1.ShowUpDown = True
        Me.intTolE1.Size = New System.Drawing.Size(56, 22)
        Me.intTolE1.TabIndex = 18
        'lblTolS2
        Me.lblTolS2.AutoSize = True
        Me.lblTolS2.Location = New System.Drawing.Point(656, 102)
        Me.lblTolS2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTolS2.Name = "lblTolS2"
        Me.lblTolS2.Size = New System.Drawing.Size(37, 17)
        Me.lblTolS2.TabIndex = 17
        Me.lblTolS2.Text = "TolS2"
        'lblTolE1
        Me.lblTolE1.AutoSize = True
        Me.lblTolE1.Location = New System.Drawing.Point(253, 102)
        Me.lblTolE1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTolE1.Name = "lblTolE1"
        Me.lblTolE1.Size = New System.Drawing.Size(37, 17)
        Me.lblTolE1.TabIndex = 14
        Me.lblTolE1.Text = "TolE1"
        'lblTolE2
        Me.lblTolE2.AutoSize = True
        Me.lblTolE2.Location = New System.Drawing.Point(536, 102)
        Me.lblTolE2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTolE2.Name = "lblTolE2"
        Me.lblTolE2.Size = New System.Drawing.Size(37, 17)
        Me.lblTolE2.TabIndex = 16
        Me.lblTolE2.Text = "TolE2"
        'lblTolS1
        Me.lblTolS1.AutoSize = True
        Me.lblTolS1.Location = New System.Drawing.Point(412, 103)
        Me.lblTolS1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTolS1.Name = "lblTolS1"
        Me.lblTolS1.Size = New System.Drawing.Size(37, 17)
        Me.lblTolS1.TabIndex = 15
        Me.lblTolS1.Text = "TolS1"
        'panelJustificaciones
        Me.panelJustificaciones.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelJustificaciones.Controls.Add(Me.cbJustificacion4)
        Me.panelJustificaciones.Controls.Add(Me.cbJustificacion3)
        Me.panelJustificaciones.Controls.Add(Me.cbJustificacion2)
        Me.panelJustificaciones.Controls.Add(Me.cbJustificacion1)
        Me.panelJustificaciones.Controls.Add(Me.ToolStrip7)
        Me.panelJustificaciones.Location = New System.Drawing.Point(596, 207)
        Me.panelJustificaciones.Margin = New System.Windows.Forms.Padding(4)
        Me.panelJustificaciones.Name = "panelJustificaciones"
        Me.panelJustificaciones.Size = New System.Drawing.Size(249, 134)
        Me.panelJustificaciones.TabIndex = 8
        'cbJustificacion4
        Me.cbJustificacion4.DisplayMember = "Text"
        Me.cbJustificacion4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJustificacion4.FormattingEnabled = True
        Me.cbJustificacion4.ItemHeight = 14
        Me.cbJustificacion4.Location = New System.Drawing.Point(15, 103)
        Me.cbJustificacion4.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJustificacion4.Name = "cbJustificacion4"
        Me.cbJustificacion4.Size = New System.Drawing.Size(221, 20)
        Me.cbJustificacion4.TabIndex = 27
        'cbJustificacion3
        Me.cbJustificacion3.DisplayMember = "Text"
        Me.cbJustificacion3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJustificacion3.FormattingEnabled = True
        Me.cbJustificacion3.ItemHeight = 14
        Me.cbJustificacion3.Location = New System.Drawing.Point(15, 80)
        Me.cbJustificacion3.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJustificacion3.Name = "cbJustificacion3"
        Me.cbJustificacion3.Size = New System.Drawing.Size(221, 20)
        Me.cbJustificacion3.TabIndex = 26
        'cbJustificacion2
        Me.cbJustificacion2.DisplayMember = "Text"
        Me.cbJustificacion2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJustificacion2.FormattingEnabled = True
        Me.cbJustificacion2.ItemHeight = 14
        Me.cbJustificacion2.Location = New System.Drawing.Point(15, 57)
        Me.cbJustificacion2.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJustificacion2.Name = "cbJustificacion2"
        Me.cbJustificacion2.Size = New System.Drawing.Size(221, 20)
        Me.cbJustificacion2.TabIndex = 25
        'cbJustificacion1
        Me.cbJustificacion1.DisplayMember = "Text"
        Me.cbJustificacion1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJustificacion1.FormattingEnabled = True
        Me.cbJustificacion1.ItemHeight = 14
        Me.cbJustificacion1.Location = New System.Drawing.Point(15, 33)
        Me.cbJustificacion1.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJustificacion1.Name = "cbJustificacion1"
        Me.cbJustificacion1.Size = New System.Drawing.Size(221, 20)
        Me.cbJustificacion1.TabIndex = 24
        'ToolStrip7
        Me.ToolStrip7.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip7.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6})
        Me.ToolStrip7.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip7.Name = "ToolStrip7"
        Me.ToolStrip7.Size = New System.Drawing.Size(249, 25)
        Me.ToolStrip7.TabIndex = 0
        Me.ToolStrip7.Text = "ToolStrip7"
        'ToolStripLabel6
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(103, 22)
        Me.ToolStripLabel6.Text = "Justificaciones"
        'panelAnormalidades
        Me.panelAnormalidades.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelAnormalidades.Controls.Add(Me.lblAnor4)
        Me.panelAnormalidades.Controls.Add(Me.lblAnor3)
        Me.panelAnormalidades.Controls.Add(Me.lblAnor2)
        Me.panelAnormalidades.Controls.Add(Me.lblAnor1)
        Me.panelAnormalidades.Controls.Add(Me.ToolStrip6)
        Me.panelAnormalidades.Location = New System.Drawing.Point(405, 207)
        Me.panelAnormalidades.Margin = New System.Windows.Forms.Padding(4)
        Me.panelAnormalidades.Name = "panelAnormalidades"
        Me.panelAnormalidades.Size = New System.Drawing.Size(188, 134)
        Me.panelAnormalidades.TabIndex = 7
        'lblAnor4
        Me.lblAnor4.ForeColor = System.Drawing.Color.DarkRed
        Me.lblAnor4.Location = New System.Drawing.Point(11, 103)
        Me.lblAnor4.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAnor4.Name = "lblAnor4"
        Me.lblAnor4.Size = New System.Drawing.Size(171, 18)
        Me.lblAnor4.TabIndex = 24
        Me.lblAnor4.Text = "lblAnormalidadS2"
        Me.lblAnor4.TextLineAlignment = System.Drawing.StringAlignment.Far
        'lblAnor3
        Me.lblAnor3.ForeColor = System.Drawing.Color.DarkRed
        Me.lblAnor3.Location = New System.Drawing.Point(11, 82)
        Me.lblAnor3.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAnor3.Name = "lblAnor3"
        Me.lblAnor3.Size = New System.Drawing.Size(171, 18)
        Me.lblAnor3.TabIndex = 23
        Me.lblAnor3.Text = "lblAnormalidadE2"
        Me.lblAnor3.TextLineAlignment = System.Drawing.StringAlignment.Far
        'lblAnor2
        Me.lblAnor2.ForeColor = System.Drawing.Color.DarkRed
        Me.lblAnor2.Location = New System.Drawing.Point(11, 62)
        Me.lblAnor2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAnor2.Name = "lblAnor2"
        Me.lblAnor2.Size = New System.Drawing.Size(171, 18)
        Me.lblAnor2.TabIndex = 22
        Me.lblAnor2.Text = "lblAnormalidadS1"
        Me.lblAnor2.TextLineAlignment = System.Drawing.StringAlignment.Far
        'lblAnor1
        Me.lblAnor1.ForeColor = System.Drawing.Color.DarkRed
        Me.lblAnor1.Location = New System.Drawing.Point(11, 39)
        Me.lblAnor1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAnor1.Name = "lblAnor1"
        Me.lblAnor1.Size = New System.Drawing.Size(171, 18)
        Me.lblAnor1.TabIndex = 21
        Me.lblAnor1.Text = "lblAnormalidadE1"
        Me.lblAnor1.TextLineAlignment = System.Drawing.StringAlignment.Far
        'ToolStrip6
        Me.ToolStrip6.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip6.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel5})
        Me.ToolStrip6.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(188, 25)
        Me.ToolStrip6.TabIndex = 0
        Me.ToolStrip6.Text = "ToolStrip6"
        'ToolStripLabel5
        Me.ToolStripLabel5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(110, 22)
        Me.ToolStripLabel5.Text = "Anormalidades"
        'Panel6
        Me.Panel6.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel6.Controls.Add(Me.txtPremio)
        Me.Panel6.Controls.Add(Me.txtReales)
        Me.Panel6.Controls.Add(Me.lblReales)
        Me.Panel6.Controls.Add(Me.txtNocturnasFeriado)
        Me.Panel6.Controls.Add(Me.lblNocturnasFeriado)
        Me.Panel6.Controls.Add(Me.txtNocturnasExtras3)
        Me.Panel6.Controls.Add(Me.lblNocturnasExtras3)
        Me.Panel6.Controls.Add(Me.txtNocturnasExtras2)
        Me.Panel6.Controls.Add(Me.lblNocturnasExtras2)
        Me.Panel6.Controls.Add(Me.txtNocturnasExtras1)
        Me.Panel6.Controls.Add(Me.lblNocturnasExtras1)
        Me.Panel6.Controls.Add(Me.txtNocturnasNormales)
        Me.Panel6.Controls.Add(Me.lblNOcturnasNormales)
        Me.Panel6.Controls.Add(Me.lblPremio)
        Me.Panel6.Controls.Add(Me.txtNocturnas)
        Me.Panel6.Controls.Add(Me.lblNocturnas)
        Me.Panel6.Controls.Add(Me.txtFeriado)
        Me.Panel6.Controls.Add(Me.lblFeriado)
        Me.Panel6.Controls.Add(Me.txtExtras3)
        Me.Panel6.Controls.Add(Me.lblExtras3)
        Me.Panel6.Controls.Add(Me.txtExtras2)
        Me.Panel6.Controls.Add(Me.lblExtras2)
        Me.Panel6.Controls.Add(Me.txtExtras1)
        Me.Panel6.Controls.Add(Me.lblExtras1)
        Me.Panel6.Controls.Add(Me.txtNormales)
        Me.Panel6.Controls.Add(Me.LabelX49)
        Me.Panel6.Controls.Add(Me.txtDescuento)
        Me.Panel6.Controls.Add(Me.lblDescuento)
        Me.Panel6.Controls.Add(Me.txtPosibles)
        Me.Panel6.Controls.Add(Me.lblPosibles)
        Me.Panel6.Controls.Add(Me.txtAnticipado)
        Me.Panel6.Controls.Add(Me.lblAnticipada)
        Me.Panel6.Controls.Add(Me.txtTarde)
        Me.Panel6.Controls.Add(Me.lblTarde)
        Me.Panel6.Controls.Add(Me.txtAusente)
        Me.Panel6.Controls.Add(Me.lblAusente)
        Me.Panel6.Controls.Add(Me.txtPausaExceso)
        Me.Panel6.Controls.Add(Me.lblPausaExceso)
        Me.Panel6.Controls.Add(Me.txtPausaTiempo)
        Me.Panel6.Controls.Add(Me.lblPausa)
        Me.Panel6.Controls.Add(Me.ToolStrip5)
        Me.Panel6.Location = New System.Drawing.Point(404, 346)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(441, 267)
        Me.Panel6.TabIndex = 6
        'txtPremio
        Me.txtPremio.Border.Class = "TextBoxBorder"
        Me.txtPremio.Enabled = False
        Me.txtPremio.Location = New System.Drawing.Point(160, 218)
        Me.txtPremio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPremio.Name = "txtPremio"
        Me.txtPremio.Size = New System.Drawing.Size(52, 22)
        Me.txtPremio.TabIndex = 50
        'txtReales
        Me.txtReales.Border.Class = "TextBoxBorder"
        Me.txtReales.Enabled = False
        Me.txtReales.Location = New System.Drawing.Point(160, 239)
        Me.txtReales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReales.Name = "txtReales"
        Me.txtReales.Size = New System.Drawing.Size(52, 22)
        Me.txtReales.TabIndex = 62
        'lblReales
        Me.lblReales.AutoSize = True
        Me.lblReales.Location = New System.Drawing.Point(17, 245)
        Me.lblReales.Margin = New System.Windows.Forms.Padding(4)
        Me.lblReales.Name = "lblReales"
        Me.lblReales.Size = New System.Drawing.Size(62, 17)
        Me.lblReales.TabIndex = 61
        Me.lblReales.Text = "Hs Reales"
        'txtNocturnasFeriado
        Me.txtNocturnasFeriado.Border.Class = "TextBoxBorder"
        Me.txtNocturnasFeriado.Enabled = False
        Me.txtNocturnasFeriado.Location = New System.Drawing.Point(377, 239)
        Me.txtNocturnasFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNocturnasFeriado.Name = "txtNocturnasFeriado"
        Me.txtNocturnasFeriado.Size = New System.Drawing.Size(52, 22)
        Me.txtNocturnasFeriado.TabIndex = 60
        'lblNocturnasFeriado
        Me.lblNocturnasFeriado.AutoSize = True
        Me.lblNocturnasFeriado.Location = New System.Drawing.Point(231, 245)
        Me.lblNocturnasFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.lblNocturnasFeriado.Name = "lblNocturnasFeriado"
        Me.lblNocturnasFeriado.Size = New System.Drawing.Size(100, 17)
        Me.lblNocturnasFeriado.TabIndex = 59
        Me.lblNocturnasFeriado.Text = "Horas Nocturnas"
        'txtNocturnasExtras3
        Me.txtNocturnasExtras3.Border.Class = "TextBoxBorder"
        Me.txtNocturnasExtras3.Enabled = False
        Me.txtNocturnasExtras3.Location = New System.Drawing.Point(377, 215)
        Me.txtNocturnasExtras3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNocturnasExtras3.Name = "txtNocturnasExtras3"
        Me.txtNocturnasExtras3.Size = New System.Drawing.Size(52, 22)
        Me.txtNocturnasExtras3.TabIndex = 58
        'lblNocturnasExtras3
        Me.lblNocturnasExtras3.AutoSize = True
        Me.lblNocturnasExtras3.Location = New System.Drawing.Point(231, 222)
        Me.lblNocturnasExtras3.Margin = New System.Windows.Forms.Padding(4)
        Me.lblNocturnasExtras3.Name = "lblNocturnasExtras3"
        Me.lblNocturnasExtras3.Size = New System.Drawing.Size(100, 17)
        Me.lblNocturnasExtras3.TabIndex = 57
        Me.lblNocturnasExtras3.Text = "Horas Nocturnas"
        'txtNocturnasExtras2
        Me.txtNocturnasExtras2.Border.Class = "TextBoxBorder"
        Me.txtNocturnasExtras2.Enabled = False
        Me.txtNocturnasExtras2.Location = New System.Drawing.Point(377, 194)
        Me.txtNocturnasExtras2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNocturnasExtras2.Name = "txtNocturnasExtras2"
        Me.txtNocturnasExtras2.Size = New System.Drawing.Size(52, 22)
        Me.txtNocturnasExtras2.TabIndex = 56
        'lblNocturnasExtras2
        Me.lblNocturnasExtras2.AutoSize = True
        Me.lblNocturnasExtras2.Location = New System.Drawing.Point(232, 201)
        Me.lblNocturnasExtras2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblNocturnasExtras2.Name = "lblNocturnasExtras2"
        Me.lblNocturnasExtras2.Size = New System.Drawing.Size(100, 17)
        Me.lblNocturnasExtras2.TabIndex = 55
        Me.lblNocturnasExtras2.Text = "Horas Nocturnas"
        'txtNocturnasExtras1
        Me.txtNocturnasExtras1.Border.Class = "TextBoxBorder"
        Me.txtNocturnasExtras1.Enabled = False
        Me.txtNocturnasExtras1.Location = New System.Drawing.Point(377, 172)
        Me.txtNocturnasExtras1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNocturnasExtras1.Name = "txtNocturnasExtras1"
        Me.txtNocturnasExtras1.Size = New System.Drawing.Size(52, 22)
        Me.txtNocturnasExtras1.TabIndex = 54
        'lblNocturnasExtras1
        Me.lblNocturnasExtras1.AutoSize = True
        Me.lblNocturnasExtras1.Location = New System.Drawing.Point(232, 178)
        Me.lblNocturnasExtras1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblNocturnasExtras1.Name = "lblNocturnasExtras1"
        Me.lblNocturnasExtras1.Size = New System.Drawing.Size(100, 17)
        Me.lblNocturnasExtras1.TabIndex = 53
        Me.lblNocturnasExtras1.Text = "Horas Nocturnas"
        'txtNocturnasNormales
        Me.txtNocturnasNormales.Border.Class = "TextBoxBorder"
        Me.txtNocturnasNormales.Enabled = False
        Me.txtNocturnasNormales.Location = New System.Drawing.Point(377, 149)
        Me.txtNocturnasNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNocturnasNormales.Name = "txtNocturnasNormales"
        Me.txtNocturnasNormales.Size = New System.Drawing.Size(52, 22)
        Me.txtNocturnasNormales.TabIndex = 52
        'lblNOcturnasNormales
        Me.lblNOcturnasNormales.AutoSize = True
        Me.lblNOcturnasNormales.Location = New System.Drawing.Point(232, 155)
        Me.lblNOcturnasNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.lblNOcturnasNormales.Name = "lblNOcturnasNormales"
        Me.lblNOcturnasNormales.Size = New System.Drawing.Size(127, 17)
        Me.lblNOcturnasNormales.TabIndex = 51
        Me.lblNOcturnasNormales.Text = "Horas Noct Normales"
        'lblPremio
        Me.lblPremio.AutoSize = True
        Me.lblPremio.Location = New System.Drawing.Point(17, 222)
        Me.lblPremio.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPremio.Name = "lblPremio"
        Me.lblPremio.Size = New System.Drawing.Size(44, 17)
        Me.lblPremio.TabIndex = 49
        Me.lblPremio.Text = "Premio"
        'txtNocturnas
        Me.txtNocturnas.Border.Class = "TextBoxBorder"
        Me.txtNocturnas.Enabled = False
        Me.txtNocturnas.Location = New System.Drawing.Point(377, 126)
        Me.txtNocturnas.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNocturnas.Name = "txtNocturnas"
        Me.txtNocturnas.Size = New System.Drawing.Size(52, 22)
        Me.txtNocturnas.TabIndex = 48
        'lblNocturnas
        Me.lblNocturnas.AutoSize = True
        Me.lblNocturnas.Location = New System.Drawing.Point(232, 132)
        Me.lblNocturnas.Margin = New System.Windows.Forms.Padding(4)
        Me.lblNocturnas.Name = "lblNocturnas"
        Me.lblNocturnas.Size = New System.Drawing.Size(100, 17)
        Me.lblNocturnas.TabIndex = 47
        Me.lblNocturnas.Text = "Horas Nocturnas"
        'txtFeriado
        Me.txtFeriado.Border.Class = "TextBoxBorder"
        Me.txtFeriado.Enabled = False
        Me.txtFeriado.Location = New System.Drawing.Point(377, 102)
        Me.txtFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFeriado.Name = "txtFeriado"
        Me.txtFeriado.Size = New System.Drawing.Size(52, 22)
        Me.txtFeriado.TabIndex = 46
        'lblFeriado
        Me.lblFeriado.AutoSize = True
        Me.lblFeriado.Location = New System.Drawing.Point(232, 108)
        Me.lblFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFeriado.Name = "lblFeriado"
        Me.lblFeriado.Size = New System.Drawing.Size(106, 17)
        Me.lblFeriado.TabIndex = 45
        Me.lblFeriado.Text = "Hs Extras Feriado"
        'txtExtras3
        Me.txtExtras3.Border.Class = "TextBoxBorder"
        Me.txtExtras3.Enabled = False
        Me.txtExtras3.Location = New System.Drawing.Point(377, 79)
        Me.txtExtras3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExtras3.Name = "txtExtras3"
        Me.txtExtras3.Size = New System.Drawing.Size(52, 22)
        Me.txtExtras3.TabIndex = 44
        'lblExtras3
        Me.lblExtras3.AutoSize = True
        Me.lblExtras3.Location = New System.Drawing.Point(232, 85)
        Me.lblExtras3.Margin = New System.Windows.Forms.Padding(4)
        Me.lblExtras3.Name = "lblExtras3"
        Me.lblExtras3.Size = New System.Drawing.Size(88, 17)
        Me.lblExtras3.TabIndex = 43
        Me.lblExtras3.Text = "Horas Extras 3"
        'txtExtras2
        Me.txtExtras2.Border.Class = "TextBoxBorder"
        Me.txtExtras2.Enabled = False
        Me.txtExtras2.Location = New System.Drawing.Point(377, 55)
        Me.txtExtras2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExtras2.Name = "txtExtras2"
        Me.txtExtras2.Size = New System.Drawing.Size(52, 22)
        Me.txtExtras2.TabIndex = 42
        'lblExtras2
        Me.lblExtras2.AutoSize = True
        Me.lblExtras2.Location = New System.Drawing.Point(232, 62)
        Me.lblExtras2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblExtras2.Name = "lblExtras2"
        Me.lblExtras2.Size = New System.Drawing.Size(88, 17)
        Me.lblExtras2.TabIndex = 41
        Me.lblExtras2.Text = "Horas Extras 2"
        'txtExtras1
        Me.txtExtras1.Border.Class = "TextBoxBorder"
        Me.txtExtras1.Enabled = False
        Me.txtExtras1.Location = New System.Drawing.Point(377, 32)
        Me.txtExtras1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExtras1.Name = "txtExtras1"
        Me.txtExtras1.Size = New System.Drawing.Size(52, 22)
        Me.txtExtras1.TabIndex = 40
        'lblExtras1
        Me.lblExtras1.AutoSize = True
        Me.lblExtras1.Location = New System.Drawing.Point(232, 38)
        Me.lblExtras1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblExtras1.Name = "lblExtras1"
        Me.lblExtras1.Size = New System.Drawing.Size(88, 17)
        Me.lblExtras1.TabIndex = 39
        Me.lblExtras1.Text = "Horas Extras 1"
        'txtNormales
        Me.txtNormales.Border.Class = "TextBoxBorder"
        Me.txtNormales.Enabled = False
        Me.txtNormales.Location = New System.Drawing.Point(160, 32)
        Me.txtNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNormales.Name = "txtNormales"
        Me.txtNormales.Size = New System.Drawing.Size(52, 22)
        Me.txtNormales.TabIndex = 38
        'LabelX49
        Me.LabelX49.AutoSize = True
        Me.LabelX49.Location = New System.Drawing.Point(17, 38)
        Me.LabelX49.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX49.Name = "LabelX49"
        Me.LabelX49.Size = New System.Drawing.Size(96, 17)
        Me.LabelX49.TabIndex = 37
        Me.LabelX49.Text = "Horas Normales"
        'txtDescuento
        Me.txtDescuento.Border.Class = "TextBoxBorder"
        Me.txtDescuento.Enabled = False
        Me.txtDescuento.Location = New System.Drawing.Point(160, 196)
        Me.txtDescuento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Size = New System.Drawing.Size(52, 22)
        Me.txtDescuento.TabIndex = 36
        'lblDescuento
        Me.lblDescuento.AutoSize = True
        Me.lblDescuento.Location = New System.Drawing.Point(16, 202)
        Me.lblDescuento.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDescuento.Name = "lblDescuento"
        Me.lblDescuento.Size = New System.Drawing.Size(84, 17)
        Me.lblDescuento.TabIndex = 35
        Me.lblDescuento.Text = "Hs Descuento"
        'txtPosibles
        Me.txtPosibles.Border.Class = "TextBoxBorder"
        Me.txtPosibles.Enabled = False
        Me.txtPosibles.Location = New System.Drawing.Point(160, 172)
        Me.txtPosibles.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPosibles.Name = "txtPosibles"
        Me.txtPosibles.Size = New System.Drawing.Size(52, 22)
        Me.txtPosibles.TabIndex = 34
        'lblPosibles
        Me.lblPosibles.AutoSize = True
        Me.lblPosibles.Location = New System.Drawing.Point(16, 178)
        Me.lblPosibles.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPosibles.Name = "lblPosibles"
        Me.lblPosibles.Size = New System.Drawing.Size(90, 17)
        Me.lblPosibles.TabIndex = 33
        Me.lblPosibles.Text = "Horas Posibles"
        'txtAnticipado
        Me.txtAnticipado.Border.Class = "TextBoxBorder"
        Me.txtAnticipado.Enabled = False
        Me.txtAnticipado.Location = New System.Drawing.Point(160, 149)
        Me.txtAnticipado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnticipado.Name = "txtAnticipado"
        Me.txtAnticipado.Size = New System.Drawing.Size(52, 22)
        Me.txtAnticipado.TabIndex = 32
        'lblAnticipada
        Me.lblAnticipada.AutoSize = True
        Me.lblAnticipada.Location = New System.Drawing.Point(16, 155)
        Me.lblAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAnticipada.Name = "lblAnticipada"
        Me.lblAnticipada.Size = New System.Drawing.Size(123, 17)
        Me.lblAnticipada.TabIndex = 31
        Me.lblAnticipada.Text = "Tiempo S.Anticipada"
        'txtTarde
        Me.txtTarde.Border.Class = "TextBoxBorder"
        Me.txtTarde.Enabled = False
        Me.txtTarde.Location = New System.Drawing.Point(160, 126)
        Me.txtTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTarde.Name = "txtTarde"
        Me.txtTarde.Size = New System.Drawing.Size(52, 22)
        Me.txtTarde.TabIndex = 30
        'lblTarde
        Me.lblTarde.AutoSize = True
        Me.lblTarde.Location = New System.Drawing.Point(16, 132)
        Me.lblTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTarde.Name = "lblTarde"
        Me.lblTarde.Size = New System.Drawing.Size(101, 17)
        Me.lblTarde.TabIndex = 29
        Me.lblTarde.Text = "Tiempo de Tarde"
        'txtAusente
        Me.txtAusente.Border.Class = "TextBoxBorder"
        Me.txtAusente.Enabled = False
        Me.txtAusente.Location = New System.Drawing.Point(160, 102)
        Me.txtAusente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAusente.Name = "txtAusente"
        Me.txtAusente.Size = New System.Drawing.Size(52, 22)
        Me.txtAusente.TabIndex = 28
        'lblAusente
        Me.lblAusente.AutoSize = True
        Me.lblAusente.Location = New System.Drawing.Point(16, 108)
        Me.lblAusente.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAusente.Name = "lblAusente"
        Me.lblAusente.Size = New System.Drawing.Size(97, 17)
        Me.lblAusente.TabIndex = 27
        Me.lblAusente.Text = "Tiempo Ausente"
        'txtPausaExceso
        Me.txtPausaExceso.Border.Class = "TextBoxBorder"
        Me.txtPausaExceso.Enabled = False
        Me.txtPausaExceso.Location = New System.Drawing.Point(160, 79)
        Me.txtPausaExceso.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPausaExceso.Name = "txtPausaExceso"
        Me.txtPausaExceso.Size = New System.Drawing.Size(52, 22)
        Me.txtPausaExceso.TabIndex = 26
        'lblPausaExceso
        Me.lblPausaExceso.AutoSize = True
        Me.lblPausaExceso.Location = New System.Drawing.Point(16, 85)
        Me.lblPausaExceso.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPausaExceso.Name = "lblPausaExceso"
        Me.lblPausaExceso.Size = New System.Drawing.Size(102, 17)
        Me.lblPausaExceso.TabIndex = 25
        Me.lblPausaExceso.Text = "Exceso de pausa"
        'txtPausaTiempo
        Me.txtPausaTiempo.Border.Class = "TextBoxBorder"
        Me.txtPausaTiempo.Enabled = False
        Me.txtPausaTiempo.Location = New System.Drawing.Point(160, 55)
        Me.txtPausaTiempo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPausaTiempo.Name = "txtPausaTiempo"
        Me.txtPausaTiempo.Size = New System.Drawing.Size(52, 22)
        Me.txtPausaTiempo.TabIndex = 24
        'lblPausa
        Me.lblPausa.AutoSize = True
        Me.lblPausa.Location = New System.Drawing.Point(16, 62)
        Me.lblPausa.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPausa.Name = "lblPausa"
        Me.lblPausa.Size = New System.Drawing.Size(104, 17)
        Me.lblPausa.TabIndex = 23
        Me.lblPausa.Text = "Tiempo de Pausa"
        'ToolStrip5
        Me.ToolStrip5.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(441, 25)
        Me.ToolStrip5.TabIndex = 0
        Me.ToolStrip5.Text = "ToolStrip5"
        'ToolStripLabel4
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(64, 22)
        Me.ToolStripLabel4.Text = "Calculos"
        'panelFichadas
        Me.panelFichadas.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelFichadas.Controls.Add(Me.lvFichadas)
        Me.panelFichadas.Controls.Add(Me.txtFicS2)
        Me.panelFichadas.Controls.Add(Me.txtFicE2)
        Me.panelFichadas.Controls.Add(Me.txtFicS1)
        Me.panelFichadas.Controls.Add(Me.txtFicE1)
        Me.panelFichadas.Controls.Add(Me.LabelX23)
        Me.panelFichadas.Controls.Add(Me.LabelX24)
        Me.panelFichadas.Controls.Add(Me.LabelX25)
        Me.panelFichadas.Controls.Add(Me.LabelX26)
        Me.panelFichadas.Controls.Add(Me.ToolStrip4)
        Me.panelFichadas.Location = New System.Drawing.Point(4, 207)
        Me.panelFichadas.Margin = New System.Windows.Forms.Padding(4)
        Me.panelFichadas.Name = "panelFichadas"
        Me.panelFichadas.Size = New System.Drawing.Size(139, 406)
        Me.panelFichadas.TabIndex = 5
        'lvFichadas
        Me.lvFichadas.AllowDrop = True
        Me.lvFichadas.Border.Class = "ListViewBorder"
        Me.lvFichadas.FullRowSelect = True
        Me.lvFichadas.GridLines = True
        Me.lvFichadas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvFichadas.Location = New System.Drawing.Point(7, 38)
        Me.lvFichadas.Margin = New System.Windows.Forms.Padding(4)
        Me.lvFichadas.MultiSelect = False
        Me.lvFichadas.Name = "lvFichadas"
        Me.lvFichadas.Size = New System.Drawing.Size(123, 347)
        Me.lvFichadas.TabIndex = 29
        Me.lvFichadas.UseCompatibleStateImageBehavior = False
        Me.lvFichadas.View = System.Windows.Forms.View.Details
        'txtFicS2
        Me.txtFicS2.Border.Class = "TextBoxBorder"
        Me.txtFicS2.Location = New System.Drawing.Point(80, 108)
        Me.txtFicS2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFicS2.Name = "txtFicS2"
        Me.txtFicS2.Size = New System.Drawing.Size(44, 22)
        Me.txtFicS2.TabIndex = 28
        Me.txtFicS2.Text = "12:56"
        'txtFicE2
        Me.txtFicE2.Border.Class = "TextBoxBorder"
        Me.txtFicE2.Location = New System.Drawing.Point(80, 85)
        Me.txtFicE2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFicE2.Name = "txtFicE2"
        Me.txtFicE2.Size = New System.Drawing.Size(44, 22)
        Me.txtFicE2.TabIndex = 27
        Me.txtFicE2.Text = "12:56"
        'txtFicS1
        Me.txtFicS1.Border.Class = "TextBoxBorder"
        Me.txtFicS1.Location = New System.Drawing.Point(80, 62)
        Me.txtFicS1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFicS1.Name = "txtFicS1"
        Me.txtFicS1.Size = New System.Drawing.Size(44, 22)
        Me.txtFicS1.TabIndex = 26
        Me.txtFicS1.Text = "12:56"
        'txtFicE1
        Me.txtFicE1.Border.Class = "TextBoxBorder"
        Me.txtFicE1.Location = New System.Drawing.Point(80, 38)
        Me.txtFicE1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFicE1.Name = "txtFicE1"
        Me.txtFicE1.Size = New System.Drawing.Size(44, 22)
        Me.txtFicE1.TabIndex = 25
        Me.txtFicE1.Text = "12:56"
        'LabelX23
        Me.LabelX23.AutoSize = True
        Me.LabelX23.Location = New System.Drawing.Point(25, 114)
        Me.LabelX23.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(39, 17)
        Me.LabelX23.TabIndex = 24
        Me.LabelX23.Text = "Salida"
        'LabelX24
        Me.LabelX24.AutoSize = True
        Me.LabelX24.Location = New System.Drawing.Point(16, 91)
        Me.LabelX24.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(48, 17)
        Me.LabelX24.TabIndex = 23
        Me.LabelX24.Text = "Entrada"
        'LabelX25
        Me.LabelX25.AutoSize = True
        Me.LabelX25.Location = New System.Drawing.Point(25, 69)
        Me.LabelX25.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(39, 17)
        Me.LabelX25.TabIndex = 22
        Me.LabelX25.Text = "Salida"
        'LabelX26
        Me.LabelX26.AutoSize = True
        Me.LabelX26.Location = New System.Drawing.Point(16, 46)
        Me.LabelX26.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(48, 17)
        Me.LabelX26.TabIndex = 21
        Me.LabelX26.Text = "Entrada"
        'ToolStrip4
        Me.ToolStrip4.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(139, 25)
        Me.ToolStrip4.TabIndex = 0
        Me.ToolStrip4.Text = "ToolStrip4"
        'ToolStripLabel3
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripLabel3.Text = "Fichadas"
        'ToolStrip2
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGrabar, Me.brnCalcular, Me.ToolStripSeparator5, Me.btnAgregar, Me.btnBorrar, Me.ToolStripSeparator6, Me.ToolStripLabel8, Me.ToolStripSeparator12, Me.btnSalir})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 4)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(845, 41)
        Me.ToolStrip2.TabIndex = 2
        Me.ToolStrip2.Text = "ToolStrip2"
        'btnGrabar
        Me.btnGrabar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnGrabar.Image = My.Resources.Resources.grabar4
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(107, 38)
        Me.btnGrabar.Text = "Grabar (F5)"
        'brnCalcular
        Me.brnCalcular.ForeColor = System.Drawing.Color.MidnightBlue
        Me.brnCalcular.Image = My.Resources.Resources.ResumenHoras
        Me.brnCalcular.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.brnCalcular.Name = "brnCalcular"
        Me.brnCalcular.Size = New System.Drawing.Size(115, 38)
        Me.brnCalcular.Text = "Calcular (F3)"
        'ToolStripSeparator5
        Me.ToolStripSeparator5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 41)
        'btnAgregar
        Me.btnAgregar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAgregar.Image = My.Resources.Resources.nuevo1
        Me.btnAgregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(166, 38)
        Me.btnAgregar.Text = "Agrega Fichada (F1)"
        'btnBorrar
        Me.btnBorrar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBorrar.Image = My.Resources.Resources.borrar3
        Me.btnBorrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(153, 38)
        Me.btnBorrar.Text = "Borra Fichada (F4)"
        'ToolStripSeparator6
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 41)
        'ToolStripLabel8
        Me.ToolStripLabel8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(80, 38)
        Me.ToolStripLabel8.Text = "F7 Justifica"
        'ToolStripSeparator12
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 41)
        'btnSalir
        Me.btnSalir.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSalir.Image = My.Resources.Resources.salir11
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(62, 38)
        Me.btnSalir.Text = "Salir"
        'panelPartidoCorrido
        Me.panelPartidoCorrido.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelPartidoCorrido.Controls.Add(Me.panelFlexible)
        Me.panelPartidoCorrido.Controls.Add(Me.cbExtrasP)
        Me.panelPartidoCorrido.Controls.Add(Me.cbExtrasI)
        Me.panelPartidoCorrido.Controls.Add(Me.LabelX30)
        Me.panelPartidoCorrido.Controls.Add(Me.LabelX29)
        Me.panelPartidoCorrido.Controls.Add(Me.LabelX28)
        Me.panelPartidoCorrido.Controls.Add(Me.cbExtrasA)
        Me.panelPartidoCorrido.Controls.Add(Me.txtPauS)
        Me.panelPartidoCorrido.Controls.Add(Me.txtPauE)
        Me.panelPartidoCorrido.Controls.Add(Me.lblPauS)
        Me.panelPartidoCorrido.Controls.Add(Me.lblPauE)
        Me.panelPartidoCorrido.Controls.Add(Me.txtPauT)
        Me.panelPartidoCorrido.Controls.Add(Me.txtExS)
        Me.panelPartidoCorrido.Controls.Add(Me.txtExE)
        Me.panelPartidoCorrido.Controls.Add(Me.txtS2)
        Me.panelPartidoCorrido.Controls.Add(Me.txtE2)
        Me.panelPartidoCorrido.Controls.Add(Me.txtS1)
        Me.panelPartidoCorrido.Controls.Add(Me.txtE1)
        Me.panelPartidoCorrido.Controls.Add(Me.lblPauT)
        Me.panelPartidoCorrido.Controls.Add(Me.LabelX22)
        Me.panelPartidoCorrido.Controls.Add(Me.LabelX21)
        Me.panelPartidoCorrido.Controls.Add(Me.LabelX20)
        Me.panelPartidoCorrido.Controls.Add(Me.LabelX19)
        Me.panelPartidoCorrido.Controls.Add(Me.lblS1)
        Me.panelPartidoCorrido.Controls.Add(Me.LabelX17)
        Me.panelPartidoCorrido.Controls.Add(Me.ToolStrip3)
        Me.panelPartidoCorrido.Location = New System.Drawing.Point(149, 207)
        Me.panelPartidoCorrido.Margin = New System.Windows.Forms.Padding(4)
        Me.panelPartidoCorrido.Name = "panelPartidoCorrido"
        Me.panelPartidoCorrido.Size = New System.Drawing.Size(247, 406)
        Me.panelPartidoCorrido.TabIndex = 4
        'panelFlexible
        Me.panelFlexible.Controls.Add(Me.txtEntradaMinima)
        Me.panelFlexible.Controls.Add(Me.LabelX12)
        Me.panelFlexible.Controls.Add(Me.txtEntradaTope)
        Me.panelFlexible.Controls.Add(Me.LabelX35)
        Me.panelFlexible.Controls.Add(Me.txtCantidad3)
        Me.panelFlexible.Controls.Add(Me.cbConcepto3)
        Me.panelFlexible.Controls.Add(Me.txtCantidad2)
        Me.panelFlexible.Controls.Add(Me.cbConcepto2)
        Me.panelFlexible.Controls.Add(Me.txtCantidad1)
        Me.panelFlexible.Controls.Add(Me.cbConcepto1)
        Me.panelFlexible.Controls.Add(Me.LabelX34)
        Me.panelFlexible.Controls.Add(Me.LabelX33)
        Me.panelFlexible.Location = New System.Drawing.Point(0, 33)
        Me.panelFlexible.Margin = New System.Windows.Forms.Padding(4)
        Me.panelFlexible.Name = "panelFlexible"
        Me.panelFlexible.Size = New System.Drawing.Size(247, 326)
        Me.panelFlexible.TabIndex = 6
        'txtEntradaMinima
        Me.txtEntradaMinima.Border.Class = "TextBoxBorder"
        Me.txtEntradaMinima.Location = New System.Drawing.Point(186, 49)
        Me.txtEntradaMinima.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEntradaMinima.Name = "txtEntradaMinima"
        Me.txtEntradaMinima.Size = New System.Drawing.Size(48, 22)
        Me.txtEntradaMinima.TabIndex = 34
        Me.txtEntradaMinima.Text = "__:__"
        'LabelX12
        Me.LabelX12.AutoSize = True
        Me.LabelX12.Location = New System.Drawing.Point(85, 53)
        Me.LabelX12.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(94, 17)
        Me.LabelX12.TabIndex = 33
        Me.LabelX12.Text = "Entrada Minima"
        'txtEntradaTope
        Me.txtEntradaTope.Border.Class = "TextBoxBorder"
        Me.txtEntradaTope.Location = New System.Drawing.Point(185, 19)
        Me.txtEntradaTope.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEntradaTope.Name = "txtEntradaTope"
        Me.txtEntradaTope.Size = New System.Drawing.Size(48, 22)
        Me.txtEntradaTope.TabIndex = 32
        Me.txtEntradaTope.Text = "__:__"
        'LabelX35
        Me.LabelX35.AutoSize = True
        Me.LabelX35.Location = New System.Drawing.Point(96, 23)
        Me.LabelX35.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX35.Name = "LabelX35"
        Me.LabelX35.Size = New System.Drawing.Size(81, 17)
        Me.LabelX35.TabIndex = 31
        Me.LabelX35.Text = "Entrada Tope"
        'txtCantidad3
        Me.txtCantidad3.Border.Class = "TextBoxBorder"
        Me.txtCantidad3.Location = New System.Drawing.Point(11, 175)
        Me.txtCantidad3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCantidad3.Name = "txtCantidad3"
        Me.txtCantidad3.Size = New System.Drawing.Size(48, 22)
        Me.txtCantidad3.TabIndex = 30
        Me.txtCantidad3.Text = "12:56"
        'cbConcepto3
        Me.cbConcepto3.DisplayMember = "Text"
        Me.cbConcepto3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbConcepto3.FormattingEnabled = True
        Me.cbConcepto3.ItemHeight = 14
        Me.cbConcepto3.Location = New System.Drawing.Point(63, 175)
        Me.cbConcepto3.Margin = New System.Windows.Forms.Padding(4)
        Me.cbConcepto3.Name = "cbConcepto3"
        Me.cbConcepto3.Size = New System.Drawing.Size(168, 20)
        Me.cbConcepto3.TabIndex = 29
        'txtCantidad2
        Me.txtCantidad2.Border.Class = "TextBoxBorder"
        Me.txtCantidad2.Location = New System.Drawing.Point(11, 143)
        Me.txtCantidad2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCantidad2.Name = "txtCantidad2"
        Me.txtCantidad2.Size = New System.Drawing.Size(48, 22)
        Me.txtCantidad2.TabIndex = 28
        Me.txtCantidad2.Text = "12:56"
        'cbConcepto2
        Me.cbConcepto2.DisplayMember = "Text"
        Me.cbConcepto2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbConcepto2.FormattingEnabled = True
        Me.cbConcepto2.ItemHeight = 14
        Me.cbConcepto2.Location = New System.Drawing.Point(63, 143)
        Me.cbConcepto2.Margin = New System.Windows.Forms.Padding(4)
        Me.cbConcepto2.Name = "cbConcepto2"
        Me.cbConcepto2.Size = New System.Drawing.Size(168, 20)
        Me.cbConcepto2.TabIndex = 27
        'txtCantidad1
        Me.txtCantidad1.Border.Class = "TextBoxBorder"
        Me.txtCantidad1.Location = New System.Drawing.Point(12, 113)
        Me.txtCantidad1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCantidad1.Name = "txtCantidad1"
        Me.txtCantidad1.Size = New System.Drawing.Size(48, 22)
        Me.txtCantidad1.TabIndex = 26
        Me.txtCantidad1.Text = "12:56"
        'cbConcepto1
        Me.cbConcepto1.DisplayMember = "Text"
        Me.cbConcepto1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbConcepto1.FormattingEnabled = True
        Me.cbConcepto1.ItemHeight = 14
        Me.cbConcepto1.Location = New System.Drawing.Point(64, 113)
        Me.cbConcepto1.Margin = New System.Windows.Forms.Padding(4)
        Me.cbConcepto1.Name = "cbConcepto1"
        Me.cbConcepto1.Size = New System.Drawing.Size(168, 20)
        Me.cbConcepto1.TabIndex = 24
        'LabelX34
        Me.LabelX34.AutoSize = True
        Me.LabelX34.Location = New System.Drawing.Point(16, 91)
        Me.LabelX34.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX34.Name = "LabelX34"
        Me.LabelX34.Size = New System.Drawing.Size(34, 17)
        Me.LabelX34.TabIndex = 23
        Me.LabelX34.Text = "Cant."
        'LabelX33
        Me.LabelX33.AutoSize = True
        Me.LabelX33.Location = New System.Drawing.Point(65, 91)
        Me.LabelX33.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.Size = New System.Drawing.Size(58, 17)
        Me.LabelX33.TabIndex = 22
        Me.LabelX33.Text = "Concepto"
        'cbExtrasP
        Me.cbExtrasP.DisplayMember = "Text"
        Me.cbExtrasP.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbExtrasP.FormattingEnabled = True
        Me.cbExtrasP.ItemHeight = 14
        Me.cbExtrasP.Location = New System.Drawing.Point(88, 316)
        Me.cbExtrasP.Margin = New System.Windows.Forms.Padding(4)
        Me.cbExtrasP.Name = "cbExtrasP"
        Me.cbExtrasP.Size = New System.Drawing.Size(145, 20)
        Me.cbExtrasP.TabIndex = 33
        'cbExtrasI
        Me.cbExtrasI.DisplayMember = "Text"
        Me.cbExtrasI.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbExtrasI.FormattingEnabled = True
        Me.cbExtrasI.ItemHeight = 14
        Me.cbExtrasI.Location = New System.Drawing.Point(88, 290)
        Me.cbExtrasI.Margin = New System.Windows.Forms.Padding(4)
        Me.cbExtrasI.Name = "cbExtrasI"
        Me.cbExtrasI.Size = New System.Drawing.Size(145, 20)
        Me.cbExtrasI.TabIndex = 32
        'LabelX30
        Me.LabelX30.AutoSize = True
        Me.LabelX30.Location = New System.Drawing.Point(9, 322)
        Me.LabelX30.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(69, 17)
        Me.LabelX30.TabIndex = 31
        Me.LabelX30.Text = "Extras Post"
        'LabelX29
        Me.LabelX29.AutoSize = True
        Me.LabelX29.Location = New System.Drawing.Point(9, 297)
        Me.LabelX29.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(69, 17)
        Me.LabelX29.TabIndex = 30
        Me.LabelX29.Text = "Extras Inter"
        'LabelX28
        Me.LabelX28.AutoSize = True
        Me.LabelX28.Location = New System.Drawing.Point(9, 271)
        Me.LabelX28.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(62, 17)
        Me.LabelX28.TabIndex = 29
        Me.LabelX28.Text = "Extras Ant"
        'cbExtrasA
        Me.cbExtrasA.DisplayMember = "Text"
        Me.cbExtrasA.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbExtrasA.FormattingEnabled = True
        Me.cbExtrasA.ItemHeight = 14
        Me.cbExtrasA.Location = New System.Drawing.Point(88, 265)
        Me.cbExtrasA.Margin = New System.Windows.Forms.Padding(4)
        Me.cbExtrasA.Name = "cbExtrasA"
        Me.cbExtrasA.Size = New System.Drawing.Size(145, 20)
        Me.cbExtrasA.TabIndex = 28
        'txtPauS
        Me.txtPauS.Border.Class = "TextBoxBorder"
        Me.txtPauS.Location = New System.Drawing.Point(171, 207)
        Me.txtPauS.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPauS.Name = "txtPauS"
        Me.txtPauS.Size = New System.Drawing.Size(57, 22)
        Me.txtPauS.TabIndex = 27
        Me.txtPauS.Text = "12:54"
        'txtPauE
        Me.txtPauE.Border.Class = "TextBoxBorder"
        Me.txtPauE.Location = New System.Drawing.Point(171, 183)
        Me.txtPauE.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPauE.Name = "txtPauE"
        Me.txtPauE.Size = New System.Drawing.Size(57, 22)
        Me.txtPauE.TabIndex = 26
        Me.txtPauE.Text = "12:54"
        'lblPauS
        Me.lblPauS.AutoSize = True
        Me.lblPauS.Location = New System.Drawing.Point(73, 214)
        Me.lblPauS.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPauS.Name = "lblPauS"
        Me.lblPauS.Size = New System.Drawing.Size(79, 17)
        Me.lblPauS.TabIndex = 25
        Me.lblPauS.Text = "Pausa Salida"
        'lblPauE
        Me.lblPauE.AutoSize = True
        Me.lblPauE.Location = New System.Drawing.Point(63, 191)
        Me.lblPauE.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPauE.Name = "lblPauE"
        Me.lblPauE.Size = New System.Drawing.Size(88, 17)
        Me.lblPauE.TabIndex = 24
        Me.lblPauE.Text = "Pausa Entrada"
        'txtPauT
        Me.txtPauT.Border.Class = "TextBoxBorder"
        Me.txtPauT.Location = New System.Drawing.Point(172, 230)
        Me.txtPauT.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPauT.Name = "txtPauT"
        Me.txtPauT.Size = New System.Drawing.Size(57, 22)
        Me.txtPauT.TabIndex = 23
        Me.txtPauT.Text = "12:54"
        'txtExS
        Me.txtExS.Border.Class = "TextBoxBorder"
        Me.txtExS.Location = New System.Drawing.Point(172, 155)
        Me.txtExS.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExS.Name = "txtExS"
        Me.txtExS.Size = New System.Drawing.Size(57, 22)
        Me.txtExS.TabIndex = 22
        Me.txtExS.Text = "12:54"
        'txtExE
        Me.txtExE.Border.Class = "TextBoxBorder"
        Me.txtExE.Location = New System.Drawing.Point(172, 132)
        Me.txtExE.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExE.Name = "txtExE"
        Me.txtExE.Size = New System.Drawing.Size(57, 22)
        Me.txtExE.TabIndex = 21
        Me.txtExE.Text = "12:54"
        'txtS2
        Me.txtS2.Border.Class = "TextBoxBorder"
        Me.txtS2.Location = New System.Drawing.Point(172, 108)
        Me.txtS2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtS2.Name = "txtS2"
        Me.txtS2.Size = New System.Drawing.Size(57, 22)
        Me.txtS2.TabIndex = 20
        Me.txtS2.Text = "12:54"
        'txtE2
        Me.txtE2.Border.Class = "TextBoxBorder"
        Me.txtE2.Location = New System.Drawing.Point(172, 85)
        Me.txtE2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtE2.Name = "txtE2"
        Me.txtE2.Size = New System.Drawing.Size(57, 22)
        Me.txtE2.TabIndex = 19
        Me.txtE2.Text = "12:54"
        'txtS1
        Me.txtS1.Border.Class = "TextBoxBorder"
        Me.txtS1.Location = New System.Drawing.Point(172, 62)
        Me.txtS1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtS1.Name = "txtS1"
        Me.txtS1.Size = New System.Drawing.Size(57, 22)
        Me.txtS1.TabIndex = 18
        Me.txtS1.Text = "12:54"
        'txtE1
        Me.txtE1.Border.Class = "TextBoxBorder"
        Me.txtE1.Location = New System.Drawing.Point(172, 39)
        Me.txtE1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtE1.Name = "txtE1"
        Me.txtE1.Size = New System.Drawing.Size(57, 22)
        Me.txtE1.TabIndex = 17
        Me.txtE1.Text = "12:54"
        'lblPauT
        Me.lblPauT.AutoSize = True
        Me.lblPauT.Location = New System.Drawing.Point(64, 235)
        Me.lblPauT.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPauT.Name = "lblPauT"
        Me.lblPauT.Size = New System.Drawing.Size(86, 17)
        Me.lblPauT.TabIndex = 16
        Me.lblPauT.Text = "Pausa Tiempo"
        'LabelX22
        Me.LabelX22.AutoSize = True
        Me.LabelX22.Location = New System.Drawing.Point(75, 162)
        Me.LabelX22.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(79, 17)
        Me.LabelX22.TabIndex = 12
        Me.LabelX22.Text = "Salida Extras"
        'LabelX21
        Me.LabelX21.AutoSize = True
        Me.LabelX21.Location = New System.Drawing.Point(64, 139)
        Me.LabelX21.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(88, 17)
        Me.LabelX21.TabIndex = 11
        Me.LabelX21.Text = "Entrada Extras"
        'LabelX20
        Me.LabelX20.AutoSize = True
        Me.LabelX20.Location = New System.Drawing.Point(116, 114)
        Me.LabelX20.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(39, 17)
        Me.LabelX20.TabIndex = 10
        Me.LabelX20.Text = "Salida"
        'LabelX19
        Me.LabelX19.AutoSize = True
        Me.LabelX19.Location = New System.Drawing.Point(107, 91)
        Me.LabelX19.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(48, 17)
        Me.LabelX19.TabIndex = 9
        Me.LabelX19.Text = "Entrada"
        'lblS1
        Me.lblS1.AutoSize = True
        Me.lblS1.Location = New System.Drawing.Point(116, 69)
        Me.lblS1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblS1.Name = "lblS1"
        Me.lblS1.Size = New System.Drawing.Size(39, 17)
        Me.lblS1.TabIndex = 8
        Me.lblS1.Text = "Salida"
        'LabelX17
        Me.LabelX17.AutoSize = True
        Me.LabelX17.Location = New System.Drawing.Point(107, 46)
        Me.LabelX17.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(48, 17)
        Me.LabelX17.TabIndex = 7
        Me.LabelX17.Text = "Entrada"
        'ToolStrip3
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(247, 25)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "ToolStrip3"
        'ToolStripLabel2
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripLabel2.Text = "Datos Jornada"
        'lvResultados
        Me.lvResultados.Border.Class = "ListViewBorder"
        Me.lvResultados.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvResultados.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lvResultados.FullRowSelect = True
        Me.lvResultados.Location = New System.Drawing.Point(188, 11)
        Me.lvResultados.Margin = New System.Windows.Forms.Padding(4)
        Me.lvResultados.MultiSelect = False
        Me.lvResultados.Name = "lvResultados"
        Me.lvResultados.Size = New System.Drawing.Size(259, 663)
        Me.lvResultados.TabIndex = 1
        Me.lvResultados.UseCompatibleStateImageBehavior = False
        Me.lvResultados.View = System.Windows.Forms.View.Details
        'Panel2
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Location = New System.Drawing.Point(16, 196)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(164, 479)
        Me.Panel2.TabIndex = 4
        'ToolStrip1
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblAgrup1, Me.cbAgrup1, Me.ToolStripSeparator1, Me.lblAgrup2, Me.cbAgrup2, Me.ToolStripSeparator2, Me.lblAgrup3, Me.cbAgrup3, Me.ToolStripSeparator8, Me.lblxx, Me.txtApellido, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.txtNombre, Me.ToolStripSeparator9, Me.ToolStripLabel7, Me.cbEstadoAnormalidad, Me.ToolStripSeparator10, Me.btnBuscar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(164, 479)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        'lblAgrup1
        Me.lblAgrup1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblAgrup1.Name = "lblAgrup1"
        Me.lblAgrup1.Size = New System.Drawing.Size(162, 20)
        Me.lblAgrup1.Text = "ToolStripLabel1"
        'cbAgrup1
        Me.cbAgrup1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cbAgrup1.Name = "cbAgrup1"
        Me.cbAgrup1.Size = New System.Drawing.Size(160, 28)
        'ToolStripSeparator1
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(162, 6)
        'lblAgrup2
        Me.lblAgrup2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblAgrup2.Name = "lblAgrup2"
        Me.lblAgrup2.Size = New System.Drawing.Size(162, 20)
        Me.lblAgrup2.Text = "ToolStripLabel1"
        'cbAgrup2
        Me.cbAgrup2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cbAgrup2.Name = "cbAgrup2"
        Me.cbAgrup2.Size = New System.Drawing.Size(160, 28)
        'ToolStripSeparator2
        Me.ToolStripSeparator2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(162, 6)
        'lblAgrup3
        Me.lblAgrup3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblAgrup3.Name = "lblAgrup3"
        Me.lblAgrup3.Size = New System.Drawing.Size(162, 20)
        Me.lblAgrup3.Text = "ToolStripLabel1"
        'cbAgrup3
        Me.cbAgrup3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cbAgrup3.Name = "cbAgrup3"
        Me.cbAgrup3.Size = New System.Drawing.Size(160, 28)
        'ToolStripSeparator8
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(162, 6)
        'lblxx
        Me.lblxx.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblxx.Name = "lblxx"
        Me.lblxx.Size = New System.Drawing.Size(162, 20)
        Me.lblxx.Text = "Apellido"
        'txtApellido
        Me.txtApellido.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtApellido.Name = "txtApellido"
        Me.txtApellido.Size = New System.Drawing.Size(160, 27)
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(162, 6)
        'ToolStripLabel1
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(162, 20)
        Me.ToolStripLabel1.Text = "Nombre"
        'txtNombre
        Me.txtNombre.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(160, 27)
        'ToolStripSeparator9
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(162, 6)
        'ToolStripLabel7
        Me.ToolStripLabel7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(162, 20)
        Me.ToolStripLabel7.Text = "Estado anormalidad"
        'cbEstadoAnormalidad
        Me.cbEstadoAnormalidad.Name = "cbEstadoAnormalidad"
        Me.cbEstadoAnormalidad.Size = New System.Drawing.Size(160, 28)
        'ToolStripSeparator10
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(162, 6)
        'btnBuscar
        Me.btnBuscar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBuscar.Image = My.Resources.Resources.buscar3
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(162, 24)
        Me.btnBuscar.Text = "Buscar"
        'Panel3
        Me.Panel3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel3.Controls.Add(Me.dtpHasta)
        Me.Panel3.Controls.Add(Me.dtpDesde)
        Me.Panel3.Controls.Add(Me.LabelX9)
        Me.Panel3.Controls.Add(Me.LabelX2)
        Me.Panel3.Controls.Add(Me.LabelX1)
        Me.Panel3.Location = New System.Drawing.Point(16, 12)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(164, 180)
        Me.Panel3.TabIndex = 5
        'dtpHasta
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHasta.Location = New System.Drawing.Point(26, 134)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(113, 22)
        Me.dtpHasta.TabIndex = 6
        'dtpDesde
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesde.Location = New System.Drawing.Point(26, 73)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(114, 22)
        Me.dtpDesde.TabIndex = 5
        'LabelX9
        Me.LabelX9.AutoSize = True
        Me.LabelX9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX9.Location = New System.Drawing.Point(23, 18)
        Me.LabelX9.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(82, 23)
        Me.LabelX9.TabIndex = 4
        Me.LabelX9.Text = "FILTROS"
        'LabelX2
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(23, 113)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(76, 17)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Fecha Hasta"
        'LabelX1
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(23, 53)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(80, 17)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Fecha Desde"
        'formMMD
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1305, 676)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lvResultados)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "formMMD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MMD (Modificacion Manual de Datos)"
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.panelDatos.ResumeLayout(False)
        Me.panelDatos.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.intTolS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.intTolE2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.intTolS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.intTolE1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelJustificaciones.ResumeLayout(False)
        Me.panelJustificaciones.PerformLayout()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        Me.panelAnormalidades.ResumeLayout(False)
        Me.panelAnormalidades.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.panelFichadas.ResumeLayout(False)
        Me.panelFichadas.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelPartidoCorrido.ResumeLayout(False)
        Me.panelPartidoCorrido.PerformLayout()
        Me.panelFlexible.ResumeLayout(False)
        Me.panelFlexible.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
