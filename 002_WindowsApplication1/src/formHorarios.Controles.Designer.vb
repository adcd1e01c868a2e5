Partial Class formHorarios
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.btnListado = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBorrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.lvHorarios = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmNuevoH = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEditarH = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmBorrarH = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NingunoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbBuscar = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtDato = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.panelHorario = New System.Windows.Forms.Panel()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.txtHorasFijas = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.panelFlexible = New System.Windows.Forms.Panel()
        Me.txtCambioDia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.panelPartido = New System.Windows.Forms.Panel()
        Me.lblPausaDescontar = New DevComponents.DotNetBar.LabelX()
        Me.intTolS2 = New DevComponents.Editors.IntegerInput()
        Me.cbPausaDescontar = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.intTolE2 = New DevComponents.Editors.IntegerInput()
        Me.chkPausaPagaExtras = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.intTolS1 = New DevComponents.Editors.IntegerInput()
        Me.intTolE1 = New DevComponents.Editors.IntegerInput()
        Me.lblTolS2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.lblTolE2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.txtID = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCodigo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.panelJornadas = New System.Windows.Forms.Panel()
        Me.lvJornadas = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmAgregar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEditarJ = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAgregarJornada = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBorrarJornada = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnEditarJornada = New System.Windows.Forms.ToolStripButton()
        Me.cbCalculo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.cbTipo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.txtDescripcion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevoH = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditarH = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBorrarH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JornadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAgregar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditarJ = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelHorario.SuspendLayout()
        Me.panelFlexible.SuspendLayout()
        Me.panelPartido.SuspendLayout()
        CType(Me.intTolS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.intTolE2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.intTolS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.intTolE1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelJornadas.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.ToolStrip5)
        Me.Panel1.Location = New System.Drawing.Point(12, 544)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1340, 87)
        Me.Panel1.TabIndex = 2
        '
        'ToolStrip5
        '
        Me.ToolStrip5.AutoSize = False
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnListado, Me.ToolStripSeparator9, Me.btnNuevo, Me.ToolStripSeparator1, Me.btnGrabar, Me.ToolStripSeparator6, Me.btnCancelar, Me.ToolStripSeparator7, Me.btnBorrar, Me.ToolStripSeparator8, Me.ToolStripButton5})
        Me.ToolStrip5.Location = New System.Drawing.Point(469, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(869, 87)
        Me.ToolStrip5.TabIndex = 5
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'btnListado
        '
        Me.btnListado.Image = My.Resources.Resources.logoPDF_3
        Me.btnListado.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnListado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnListado.Name = "btnListado"
        Me.btnListado.Size = New System.Drawing.Size(125, 84)
        Me.btnListado.Text = "Listado"
        Me.btnListado.ToolTipText = "Listado de los horarios que se ven en la lista"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 87)
        '
        'btnNuevo
        '
        Me.btnNuevo.Image = My.Resources.Resources.nuevo1
        Me.btnNuevo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(104, 84)
        Me.btnNuevo.Text = "Nuevo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 87)
        '
        'btnGrabar
        '
        Me.btnGrabar.Image = My.Resources.Resources.grabar41
        Me.btnGrabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(115, 84)
        Me.btnGrabar.Text = "Grabar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 87)
        '
        'btnCancelar
        '
        Me.btnCancelar.Image = My.Resources.Resources.cancelar2
        Me.btnCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 84)
        Me.btnCancelar.Text = "Cancelar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 87)
        '
        'btnBorrar
        '
        Me.btnBorrar.Image = My.Resources.Resources.borrar3
        Me.btnBorrar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBorrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(101, 84)
        Me.btnBorrar.Text = "Borrar"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 87)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.salir11
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(84, 84)
        Me.ToolStripButton5.Text = "Salr"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ToolStrip3)
        Me.Panel2.Controls.Add(Me.lvHorarios)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Location = New System.Drawing.Point(12, 33)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(515, 503)
        Me.Panel2.TabIndex = 0
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.ToolStripSeparator2, Me.ToolStripLabel5})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 28)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(515, 25)
        Me.ToolStrip3.TabIndex = 1
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.IsLink = True
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripLabel4.Text = "Todos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.IsLink = True
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripLabel5.Text = "Ninguno"
        '
        'lvHorarios
        '
        '
        '
        '
        Me.lvHorarios.Border.Class = "ListViewBorder"
        Me.lvHorarios.CheckBoxes = True
        Me.lvHorarios.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvHorarios.FullRowSelect = True
        Me.lvHorarios.Location = New System.Drawing.Point(4, 65)
        Me.lvHorarios.Margin = New System.Windows.Forms.Padding(4)
        Me.lvHorarios.Name = "lvHorarios"
        Me.lvHorarios.Size = New System.Drawing.Size(511, 438)
        Me.lvHorarios.TabIndex = 1
        Me.lvHorarios.UseCompatibleStateImageBehavior = False
        Me.lvHorarios.View = System.Windows.Forms.View.Details
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmNuevoH, Me.cmEditarH, Me.cmBorrarH, Me.tsmCancelar, Me.ToolStripMenuItem2, Me.TodosToolStripMenuItem, Me.NingunoToolStripMenuItem, Me.ToolStripMenuItem5, Me.tsmSalir})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(136, 184)
        '
        'cmNuevoH
        '
        Me.cmNuevoH.Name = "cmNuevoH"
        Me.cmNuevoH.Size = New System.Drawing.Size(135, 24)
        Me.cmNuevoH.Text = "Nuevo"
        '
        'cmEditarH
        '
        Me.cmEditarH.Name = "cmEditarH"
        Me.cmEditarH.Size = New System.Drawing.Size(135, 24)
        Me.cmEditarH.Text = "Editar"
        '
        'cmBorrarH
        '
        Me.cmBorrarH.Name = "cmBorrarH"
        Me.cmBorrarH.Size = New System.Drawing.Size(135, 24)
        Me.cmBorrarH.Text = "Borrar"
        '
        'tsmCancelar
        '
        Me.tsmCancelar.Name = "tsmCancelar"
        Me.tsmCancelar.Size = New System.Drawing.Size(135, 24)
        Me.tsmCancelar.Text = "Cancelar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(132, 6)
        '
        'TodosToolStripMenuItem
        '
        Me.TodosToolStripMenuItem.Name = "TodosToolStripMenuItem"
        Me.TodosToolStripMenuItem.Size = New System.Drawing.Size(135, 24)
        Me.TodosToolStripMenuItem.Text = "Todos"
        '
        'NingunoToolStripMenuItem
        '
        Me.NingunoToolStripMenuItem.Name = "NingunoToolStripMenuItem"
        Me.NingunoToolStripMenuItem.Size = New System.Drawing.Size(135, 24)
        Me.NingunoToolStripMenuItem.Text = "Ninguno"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(132, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(135, 24)
        Me.tsmSalir.Text = "Salir"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cbBuscar, Me.ToolStripLabel2, Me.txtDato, Me.btnBuscar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(515, 28)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(52, 25)
        Me.ToolStripLabel1.Text = "Buscar"
        '
        'cbBuscar
        '
        Me.cbBuscar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cbBuscar.Name = "cbBuscar"
        Me.cbBuscar.Size = New System.Drawing.Size(160, 28)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(19, 25)
        Me.ToolStripLabel2.Text = "="
        '
        'txtDato
        '
        Me.txtDato.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtDato.Name = "txtDato"
        Me.txtDato.Size = New System.Drawing.Size(132, 28)
        '
        'btnBuscar
        '
        Me.btnBuscar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBuscar.Image = My.Resources.Resources.buscar3
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(76, 25)
        Me.btnBuscar.Text = "Buscar"
        '
        'panelHorario
        '
        Me.panelHorario.BackColor = System.Drawing.SystemColors.Control
        Me.panelHorario.Controls.Add(Me.LabelX7)
        Me.panelHorario.Controls.Add(Me.txtHorasFijas)
        Me.panelHorario.Controls.Add(Me.panelFlexible)
        Me.panelHorario.Controls.Add(Me.panelPartido)
        Me.panelHorario.Controls.Add(Me.txtID)
        Me.panelHorario.Controls.Add(Me.txtCodigo)
        Me.panelHorario.Controls.Add(Me.panelJornadas)
        Me.panelHorario.Controls.Add(Me.cbCalculo)
        Me.panelHorario.Controls.Add(Me.LabelX5)
        Me.panelHorario.Controls.Add(Me.cbTipo)
        Me.panelHorario.Controls.Add(Me.LabelX4)
        Me.panelHorario.Controls.Add(Me.txtDescripcion)
        Me.panelHorario.Controls.Add(Me.LabelX3)
        Me.panelHorario.Controls.Add(Me.LabelX2)
        Me.panelHorario.Controls.Add(Me.LabelX1)
        Me.panelHorario.Controls.Add(Me.ToolStrip2)
        Me.panelHorario.Location = New System.Drawing.Point(539, 33)
        Me.panelHorario.Margin = New System.Windows.Forms.Padding(4)
        Me.panelHorario.Name = "panelHorario"
        Me.panelHorario.Size = New System.Drawing.Size(813, 503)
        Me.panelHorario.TabIndex = 1
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.Location = New System.Drawing.Point(642, 124)
        Me.LabelX7.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(64, 17)
        Me.LabelX7.TabIndex = 19
        Me.LabelX7.Text = "Horas fijas"
        '
        'txtHorasFijas
        '
        '
        '
        '
        Me.txtHorasFijas.Border.Class = "TextBoxBorder"
        Me.txtHorasFijas.Location = New System.Drawing.Point(718, 120)
        Me.txtHorasFijas.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHorasFijas.Name = "txtHorasFijas"
        Me.txtHorasFijas.Size = New System.Drawing.Size(51, 22)
        Me.txtHorasFijas.TabIndex = 18
        Me.txtHorasFijas.Text = "__:__"
        '
        'panelFlexible
        '
        Me.panelFlexible.Controls.Add(Me.txtCambioDia)
        Me.panelFlexible.Controls.Add(Me.LabelX11)
        Me.panelFlexible.Location = New System.Drawing.Point(553, 34)
        Me.panelFlexible.Margin = New System.Windows.Forms.Padding(4)
        Me.panelFlexible.Name = "panelFlexible"
        Me.panelFlexible.Size = New System.Drawing.Size(235, 38)
        Me.panelFlexible.TabIndex = 16
        Me.panelFlexible.Visible = False
        '
        'txtCambioDia
        '
        '
        '
        '
        Me.txtCambioDia.Border.Class = "TextBoxBorder"
        Me.txtCambioDia.Location = New System.Drawing.Point(144, 5)
        Me.txtCambioDia.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCambioDia.Name = "txtCambioDia"
        Me.txtCambioDia.Size = New System.Drawing.Size(72, 22)
        Me.txtCambioDia.TabIndex = 14
        Me.txtCambioDia.Visible = False
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.Location = New System.Drawing.Point(39, 6)
        Me.LabelX11.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(86, 17)
        Me.LabelX11.TabIndex = 12
        Me.LabelX11.Text = "Cambio de dia"
        Me.LabelX11.Visible = False
        '
        'panelPartido
        '
        Me.panelPartido.Controls.Add(Me.lblPausaDescontar)
        Me.panelPartido.Controls.Add(Me.intTolS2)
        Me.panelPartido.Controls.Add(Me.cbPausaDescontar)
        Me.panelPartido.Controls.Add(Me.intTolE2)
        Me.panelPartido.Controls.Add(Me.chkPausaPagaExtras)
        Me.panelPartido.Controls.Add(Me.intTolS1)
        Me.panelPartido.Controls.Add(Me.intTolE1)
        Me.panelPartido.Controls.Add(Me.lblTolS2)
        Me.panelPartido.Controls.Add(Me.LabelX8)
        Me.panelPartido.Controls.Add(Me.lblTolE2)
        Me.panelPartido.Controls.Add(Me.LabelX6)
        Me.panelPartido.Location = New System.Drawing.Point(88, 150)
        Me.panelPartido.Margin = New System.Windows.Forms.Padding(4)
        Me.panelPartido.Name = "panelPartido"
        Me.panelPartido.Size = New System.Drawing.Size(717, 38)
        Me.panelPartido.TabIndex = 11
        '
        'lblPausaDescontar
        '
        Me.lblPausaDescontar.AutoSize = True
        Me.lblPausaDescontar.Location = New System.Drawing.Point(279, 16)
        Me.lblPausaDescontar.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPausaDescontar.Name = "lblPausaDescontar"
        Me.lblPausaDescontar.Size = New System.Drawing.Size(102, 17)
        Me.lblPausaDescontar.TabIndex = 8
        Me.lblPausaDescontar.Text = "Descontar Pausa"
        '
        'intTolS2
        '
        '
        '
        '
        Me.intTolS2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.intTolS2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.intTolS2.Location = New System.Drawing.Point(471, 10)
        Me.intTolS2.Margin = New System.Windows.Forms.Padding(4)
        Me.intTolS2.Name = "intTolS2"
        Me.intTolS2.ShowUpDown = True
        Me.intTolS2.Size = New System.Drawing.Size(55, 22)
        Me.intTolS2.TabIndex = 11
        '
        'cbPausaDescontar
        '
        Me.cbPausaDescontar.DisplayMember = "Text"
        Me.cbPausaDescontar.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbPausaDescontar.FormattingEnabled = True
        Me.cbPausaDescontar.ItemHeight = 14
        Me.cbPausaDescontar.Location = New System.Drawing.Point(408, 9)
        Me.cbPausaDescontar.Margin = New System.Windows.Forms.Padding(4)
        Me.cbPausaDescontar.Name = "cbPausaDescontar"
        Me.cbPausaDescontar.Size = New System.Drawing.Size(116, 20)
        Me.cbPausaDescontar.TabIndex = 12
        '
        'intTolE2
        '
        '
        '
        '
        Me.intTolE2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.intTolE2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.intTolE2.Location = New System.Drawing.Point(332, 10)
        Me.intTolE2.Margin = New System.Windows.Forms.Padding(4)
        Me.intTolE2.Name = "intTolE2"
        Me.intTolE2.ShowUpDown = True
        Me.intTolE2.Size = New System.Drawing.Size(55, 22)
        Me.intTolE2.TabIndex = 10
        '
        'chkPausaPagaExtras
        '
        Me.chkPausaPagaExtras.AutoSize = True
        Me.chkPausaPagaExtras.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkPausaPagaExtras.Location = New System.Drawing.Point(533, 15)
        Me.chkPausaPagaExtras.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPausaPagaExtras.Name = "chkPausaPagaExtras"
        Me.chkPausaPagaExtras.Size = New System.Drawing.Size(132, 17)
        Me.chkPausaPagaExtras.TabIndex = 13
        Me.chkPausaPagaExtras.Text = "Pausa Paga extras"
        Me.chkPausaPagaExtras.Visible = False
        '
        'intTolS1
        '
        '
        '
        '
        Me.intTolS1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.intTolS1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.intTolS1.Location = New System.Drawing.Point(197, 10)
        Me.intTolS1.Margin = New System.Windows.Forms.Padding(4)
        Me.intTolS1.Name = "intTolS1"
        Me.intTolS1.ShowUpDown = True
        Me.intTolS1.Size = New System.Drawing.Size(55, 22)
        Me.intTolS1.TabIndex = 9
        '
        'intTolE1
        '
        '
        '
        '
        Me.intTolE1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.intTolE1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.intTolE1.Location = New System.Drawing.Point(60, 10)
        Me.intTolE1.Margin = New System.Windows.Forms.Padding(4)
        Me.intTolE1.Name = "intTolE1"
        Me.intTolE1.ShowUpDown = True
        Me.intTolE1.Size = New System.Drawing.Size(55, 22)
        Me.intTolE1.TabIndex = 8
        '
        'lblTolS2
        '
        Me.lblTolS2.AutoSize = True
        Me.lblTolS2.Location = New System.Drawing.Point(417, 16)
        Me.lblTolS2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTolS2.Name = "lblTolS2"
        Me.lblTolS2.Size = New System.Drawing.Size(40, 17)
        Me.lblTolS2.TabIndex = 11
        Me.lblTolS2.Text = "Tol S2"
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        Me.LabelX8.Location = New System.Drawing.Point(144, 16)
        Me.LabelX8.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(40, 17)
        Me.LabelX8.TabIndex = 10
        Me.LabelX8.Text = "Tol S1"
        '
        'lblTolE2
        '
        Me.lblTolE2.AutoSize = True
        Me.lblTolE2.Location = New System.Drawing.Point(279, 16)
        Me.lblTolE2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTolE2.Name = "lblTolE2"
        Me.lblTolE2.Size = New System.Drawing.Size(40, 17)
        Me.lblTolE2.TabIndex = 9
        Me.lblTolE2.Text = "Tol E2"
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Location = New System.Drawing.Point(7, 16)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(40, 17)
        Me.LabelX6.TabIndex = 8
        Me.LabelX6.Text = "Tol E1"
        '
        'txtID
        '
        '
        '
        '
        Me.txtID.Border.Class = "TextBoxBorder"
        Me.txtID.Location = New System.Drawing.Point(148, 59)
        Me.txtID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(83, 22)
        Me.txtID.TabIndex = 3
        '
        'txtCodigo
        '
        '
        '
        '
        Me.txtCodigo.Border.Class = "TextBoxBorder"
        Me.txtCodigo.Location = New System.Drawing.Point(400, 58)
        Me.txtCodigo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(108, 22)
        Me.txtCodigo.TabIndex = 4
        '
        'panelJornadas
        '
        Me.panelJornadas.Controls.Add(Me.lvJornadas)
        Me.panelJornadas.Controls.Add(Me.ToolStrip4)
        Me.panelJornadas.Location = New System.Drawing.Point(23, 199)
        Me.panelJornadas.Margin = New System.Windows.Forms.Padding(4)
        Me.panelJornadas.Name = "panelJornadas"
        Me.panelJornadas.Size = New System.Drawing.Size(765, 304)
        Me.panelJornadas.TabIndex = 17
        '
        'lvJornadas
        '
        Me.lvJornadas.AllowDrop = True
        Me.lvJornadas.BackColor = System.Drawing.Color.FloralWhite
        '
        '
        '
        Me.lvJornadas.Border.Class = "ListViewBorder"
        Me.lvJornadas.ContextMenuStrip = Me.ContextMenuStrip2
        Me.lvJornadas.FullRowSelect = True
        Me.lvJornadas.GridLines = True
        Me.lvJornadas.LabelEdit = True
        Me.lvJornadas.Location = New System.Drawing.Point(0, 34)
        Me.lvJornadas.Margin = New System.Windows.Forms.Padding(4)
        Me.lvJornadas.MultiSelect = False
        Me.lvJornadas.Name = "lvJornadas"
        Me.lvJornadas.Size = New System.Drawing.Size(765, 270)
        Me.lvJornadas.TabIndex = 1
        Me.lvJornadas.UseCompatibleStateImageBehavior = False
        Me.lvJornadas.View = System.Windows.Forms.View.Details
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmAgregar, Me.cmEditarJ, Me.cmEliminar})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(133, 76)
        '
        'cmAgregar
        '
        Me.cmAgregar.Name = "cmAgregar"
        Me.cmAgregar.Size = New System.Drawing.Size(132, 24)
        Me.cmAgregar.Text = "Agregar"
        '
        'cmEditarJ
        '
        Me.cmEditarJ.Name = "cmEditarJ"
        Me.cmEditarJ.Size = New System.Drawing.Size(132, 24)
        Me.cmEditarJ.Text = "Editar"
        '
        'cmEliminar
        '
        Me.cmEliminar.Name = "cmEliminar"
        Me.cmEliminar.Size = New System.Drawing.Size(132, 24)
        Me.cmEliminar.Text = "Eliminar"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6, Me.ToolStripSeparator5, Me.btnAgregarJornada, Me.ToolStripSeparator3, Me.btnBorrarJornada, Me.ToolStripSeparator4, Me.btnEditarJornada})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(765, 27)
        Me.ToolStrip4.TabIndex = 0
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(184, 24)
        Me.ToolStripLabel6.Text = "Jornadas del horario          "
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 27)
        '
        'btnAgregarJornada
        '
        Me.btnAgregarJornada.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAgregarJornada.Image = My.Resources.Resources.nuevo1
        Me.btnAgregarJornada.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAgregarJornada.Name = "btnAgregarJornada"
        Me.btnAgregarJornada.Size = New System.Drawing.Size(87, 24)
        Me.btnAgregarJornada.Text = "Agregar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        'btnBorrarJornada
        '
        Me.btnBorrarJornada.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBorrarJornada.Image = My.Resources.Resources.borrar3
        Me.btnBorrarJornada.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrarJornada.Name = "btnBorrarJornada"
        Me.btnBorrarJornada.Size = New System.Drawing.Size(87, 24)
        Me.btnBorrarJornada.Text = "Eliminar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 27)
        '
        'btnEditarJornada
        '
        Me.btnEditarJornada.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnEditarJornada.Image = My.Resources.Resources.editar12
        Me.btnEditarJornada.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEditarJornada.Name = "btnEditarJornada"
        Me.btnEditarJornada.Size = New System.Drawing.Size(72, 24)
        Me.btnEditarJornada.Text = "Editar"
        '
        'cbCalculo
        '
        Me.cbCalculo.DisplayMember = "Text"
        Me.cbCalculo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbCalculo.FormattingEnabled = True
        Me.cbCalculo.ItemHeight = 14
        Me.cbCalculo.Location = New System.Drawing.Point(148, 122)
        Me.cbCalculo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbCalculo.Name = "cbCalculo"
        Me.cbCalculo.Size = New System.Drawing.Size(116, 20)
        Me.cbCalculo.TabIndex = 6
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Location = New System.Drawing.Point(88, 128)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(46, 17)
        Me.LabelX5.TabIndex = 9
        Me.LabelX5.Text = "Calculo"
        '
        'cbTipo
        '
        Me.cbTipo.DisplayMember = "Text"
        Me.cbTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbTipo.FormattingEnabled = True
        Me.cbTipo.ItemHeight = 14
        Me.cbTipo.Location = New System.Drawing.Point(400, 122)
        Me.cbTipo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbTipo.Name = "cbTipo"
        Me.cbTipo.Size = New System.Drawing.Size(171, 20)
        Me.cbTipo.TabIndex = 7
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(355, 124)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(28, 17)
        Me.LabelX4.TabIndex = 7
        Me.LabelX4.Text = "Tipo"
        '
        'txtDescripcion
        '
        '
        '
        '
        Me.txtDescripcion.Border.Class = "TextBoxBorder"
        Me.txtDescripcion.Location = New System.Drawing.Point(148, 90)
        Me.txtDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(424, 22)
        Me.txtDescripcion.TabIndex = 5
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(60, 91)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(71, 17)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = "Descripcion"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(337, 64)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(44, 17)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Codigo"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(72, 65)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(59, 17)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Id Horario"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(813, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripLabel3.Text = "Datos del horario"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem, Me.JornadaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1368, 28)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevoH, Me.tsmEditarH, Me.tsmBorrarH, Me.ToolStripMenuItem1, Me.tsmGrabar, Me.CancelarToolStripMenuItem, Me.ToolStripMenuItem3, Me.SalirToolStripMenuItem})
        Me.MenuToolStripMenuItem.ForeColor = System.Drawing.Color.MidnightBlue
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(72, 24)
        Me.MenuToolStripMenuItem.Text = "Horario"
        '
        'tsmNuevoH
        '
        Me.tsmNuevoH.ForeColor = System.Drawing.Color.MidnightBlue
        Me.tsmNuevoH.Name = "tsmNuevoH"
        Me.tsmNuevoH.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmNuevoH.Size = New System.Drawing.Size(153, 26)
        Me.tsmNuevoH.Text = "Nuevo"
        '
        'tsmEditarH
        '
        Me.tsmEditarH.ForeColor = System.Drawing.Color.MidnightBlue
        Me.tsmEditarH.Name = "tsmEditarH"
        Me.tsmEditarH.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmEditarH.Size = New System.Drawing.Size(153, 26)
        Me.tsmEditarH.Text = "Editar"
        '
        'tsmBorrarH
        '
        Me.tsmBorrarH.ForeColor = System.Drawing.Color.MidnightBlue
        Me.tsmBorrarH.Name = "tsmBorrarH"
        Me.tsmBorrarH.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.tsmBorrarH.Size = New System.Drawing.Size(153, 26)
        Me.tsmBorrarH.Text = "Borrar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(150, 6)
        '
        'tsmGrabar
        '
        Me.tsmGrabar.Name = "tsmGrabar"
        Me.tsmGrabar.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmGrabar.Size = New System.Drawing.Size(153, 26)
        Me.tsmGrabar.Text = "Grabar"
        '
        'CancelarToolStripMenuItem
        '
        Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
        Me.CancelarToolStripMenuItem.Size = New System.Drawing.Size(153, 26)
        Me.CancelarToolStripMenuItem.Text = "Cancelar"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(150, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.ForeColor = System.Drawing.Color.MidnightBlue
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(153, 26)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'JornadaToolStripMenuItem
        '
        Me.JornadaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAgregar, Me.tsmEditarJ, Me.tsmEliminar})
        Me.JornadaToolStripMenuItem.ForeColor = System.Drawing.Color.MidnightBlue
        Me.JornadaToolStripMenuItem.Name = "JornadaToolStripMenuItem"
        Me.JornadaToolStripMenuItem.Size = New System.Drawing.Size(73, 24)
        Me.JornadaToolStripMenuItem.Text = "Jornada"
        '
        'tsmAgregar
        '
        Me.tsmAgregar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.tsmAgregar.Name = "tsmAgregar"
        Me.tsmAgregar.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmAgregar.Size = New System.Drawing.Size(170, 26)
        Me.tsmAgregar.Text = "Agregar"
        '
        'tsmEditarJ
        '
        Me.tsmEditarJ.ForeColor = System.Drawing.Color.MidnightBlue
        Me.tsmEditarJ.Name = "tsmEditarJ"
        Me.tsmEditarJ.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmEditarJ.Size = New System.Drawing.Size(170, 26)
        Me.tsmEditarJ.Text = "Editar"
        '
        'tsmEliminar
        '
        Me.tsmEliminar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.tsmEliminar.Name = "tsmEliminar"
        Me.tsmEliminar.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmEliminar.Size = New System.Drawing.Size(170, 26)
        Me.tsmEliminar.Text = "Eliminar"
        '
        'formHorarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(1368, 633)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.panelHorario)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "formHorarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ABM Horarios"
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelHorario.ResumeLayout(False)
        Me.panelHorario.PerformLayout()
        Me.panelFlexible.ResumeLayout(False)
        Me.panelFlexible.PerformLayout()
        Me.panelPartido.ResumeLayout(False)
        Me.panelPartido.PerformLayout()
        CType(Me.intTolS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.intTolE2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.intTolS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.intTolE1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelJornadas.ResumeLayout(False)
        Me.panelJornadas.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
