Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar

Partial Class FormAccesosGestionVisitas
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAccesosGestionVisitas))
        Me.panelListaPersonas = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblNinguna = New System.Windows.Forms.LinkLabel()
        Me.blbTodas = New System.Windows.Forms.LinkLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cbBuscarPor = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.txtBuscar = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblEmpleadosVisitas = New System.Windows.Forms.ToolStripLabel()
        Me.lvPersonas = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmTodas = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmNinguna = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmNueva = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmEntradaManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSalidaManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelBusquedaPesona = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.btnEntradaM = New System.Windows.Forms.ToolStripButton()
        Me.btnSalidaM = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.panelEdicion = New System.Windows.Forms.Panel()
        Me.dtiFechaAlta = New System.Windows.Forms.DateTimePicker()
        Me.dtiVencimiento2 = New System.Windows.Forms.DateTimePicker()
        Me.dtiVencimiento1 = New System.Windows.Forms.DateTimePicker()
        Me.lblInfoFoto = New DevComponents.DotNetBar.LabelX()
        Me.btnWebCamCapturar = New DevComponents.DotNetBar.ButtonX()
        Me.btnWebCamDesactivar = New DevComponents.DotNetBar.ButtonX()
        Me.btnWebCamActivar = New DevComponents.DotNetBar.ButtonX()
        Me.lblVencimiento2 = New System.Windows.Forms.Label()
        Me.lblVencimiento1 = New System.Windows.Forms.Label()
        Me.cbDestinoVisita = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtEmpresaVisita = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblTipoPersona = New System.Windows.Forms.Label()
        Me.cbTipoPersona = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblPerfilAcceso = New System.Windows.Forms.Label()
        Me.cbPerfilesAccesos = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblHuellas = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.txtFechaAlta = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblAgrupacion1 = New System.Windows.Forms.Label()
        Me.txtIDEnroll = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtApellido = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbAgrupacion1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtLegajo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtIDPersona = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbCamara = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNueva = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelListaPersonas.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.panelBusquedaPesona.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelEdicion.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.pbCamara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelListaPersonas
        '
        Me.panelListaPersonas.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.panelListaPersonas.Controls.Add(Me.Label8)
        Me.panelListaPersonas.Controls.Add(Me.PictureBox2)
        Me.panelListaPersonas.Controls.Add(Me.lblNinguna)
        Me.panelListaPersonas.Controls.Add(Me.blbTodas)
        Me.panelListaPersonas.Controls.Add(Me.ToolStrip2)
        Me.panelListaPersonas.Controls.Add(Me.lvPersonas)
        Me.panelListaPersonas.Location = New System.Drawing.Point(16, 33)
        Me.panelListaPersonas.Margin = New System.Windows.Forms.Padding(4)
        Me.panelListaPersonas.Name = "panelListaPersonas"
        Me.panelListaPersonas.Size = New System.Drawing.Size(779, 446)
        Me.panelListaPersonas.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(606, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(156, 17)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Escanear DNI  (buscar)"
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = My.Resources.Resources.codigoBarras2D
        Me.PictureBox2.Location = New System.Drawing.Point(656, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(106, 25)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'lblNinguna
        '
        Me.lblNinguna.AutoSize = True
        Me.lblNinguna.Location = New System.Drawing.Point(169, 38)
        Me.lblNinguna.Name = "lblNinguna"
        Me.lblNinguna.Size = New System.Drawing.Size(147, 17)
        Me.lblNinguna.TabIndex = 2
        Me.lblNinguna.TabStop = True
        Me.lblNinguna.Text = "seleccionar NINGUNA"
        '
        'blbTodas
        '
        Me.blbTodas.AutoSize = True
        Me.blbTodas.Location = New System.Drawing.Point(17, 38)
        Me.blbTodas.Name = "blbTodas"
        Me.blbTodas.Size = New System.Drawing.Size(134, 17)
        Me.blbTodas.TabIndex = 1
        Me.blbTodas.TabStop = True
        Me.blbTodas.Text = "Seleccionar TODAS"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cbBuscarPor, Me.ToolStripSeparator7, Me.ToolStripLabel3, Me.txtBuscar, Me.ToolStripSeparator6, Me.btnBuscar, Me.ToolStripSeparator8, Me.ToolStripSeparator5, Me.lblEmpleadosVisitas})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(779, 32)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.TabStop = True
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.AutoSize = False
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(63, 15)
        Me.ToolStripLabel2.Text = "Buscar"
        '
        'cbBuscarPor
        '
        Me.cbBuscarPor.AutoSize = False
        Me.cbBuscarPor.CausesValidation = False
        Me.cbBuscarPor.Name = "cbBuscarPor"
        Me.cbBuscarPor.Size = New System.Drawing.Size(160, 28)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 32)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(19, 29)
        Me.ToolStripLabel3.Text = "="
        '
        'txtBuscar
        '
        Me.txtBuscar.AutoSize = False
        Me.txtBuscar.HideSelection = False
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(132, 27)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 32)
        '
        'btnBuscar
        '
        Me.btnBuscar.AutoSize = False
        Me.btnBuscar.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btnBuscar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(62, 20)
        Me.btnBuscar.Text = "Buscar"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 32)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 32)
        '
        'lblEmpleadosVisitas
        '
        Me.lblEmpleadosVisitas.IsLink = True
        Me.lblEmpleadosVisitas.Name = "lblEmpleadosVisitas"
        Me.lblEmpleadosVisitas.Size = New System.Drawing.Size(108, 29)
        Me.lblEmpleadosVisitas.Text = "Ver Empleados"
        '
        'lvPersonas
        '
        Me.lvPersonas.Border.Class = "ListViewBorder"
        Me.lvPersonas.CheckBoxes = True
        Me.lvPersonas.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvPersonas.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lvPersonas.FullRowSelect = True
        Me.lvPersonas.Location = New System.Drawing.Point(0, 59)
        Me.lvPersonas.Margin = New System.Windows.Forms.Padding(4)
        Me.lvPersonas.Name = "lvPersonas"
        Me.lvPersonas.Size = New System.Drawing.Size(775, 387)
        Me.lvPersonas.TabIndex = 0
        Me.lvPersonas.UseCompatibleStateImageBehavior = False
        Me.lvPersonas.View = System.Windows.Forms.View.Details
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmTodas, Me.cmNinguna, Me.ToolStripMenuItem1, Me.cmNueva, Me.cmEditar, Me.cmBorrar, Me.ToolStripMenuItem2, Me.cmGrabar, Me.cmCancelar, Me.ToolStripMenuItem4, Me.cmEntradaManual, Me.cmSalidaManual, Me.ToolStripMenuItem3, Me.cmSalir})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(207, 268)
        '
        'cmTodas
        '
        Me.cmTodas.Name = "cmTodas"
        Me.cmTodas.Size = New System.Drawing.Size(206, 24)
        Me.cmTodas.Text = "Todas"
        '
        'cmNinguna
        '
        Me.cmNinguna.Name = "cmNinguna"
        Me.cmNinguna.Size = New System.Drawing.Size(206, 24)
        Me.cmNinguna.Text = "Ninguna"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(203, 6)
        '
        'cmNueva
        '
        Me.cmNueva.Name = "cmNueva"
        Me.cmNueva.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.cmNueva.Size = New System.Drawing.Size(206, 24)
        Me.cmNueva.Text = "Nueva"
        '
        'cmEditar
        '
        Me.cmEditar.Name = "cmEditar"
        Me.cmEditar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.cmEditar.Size = New System.Drawing.Size(206, 24)
        Me.cmEditar.Text = "Editar"
        '
        'cmBorrar
        '
        Me.cmBorrar.Name = "cmBorrar"
        Me.cmBorrar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.cmBorrar.Size = New System.Drawing.Size(206, 24)
        Me.cmBorrar.Text = "Borrar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(203, 6)
        '
        'cmGrabar
        '
        Me.cmGrabar.Name = "cmGrabar"
        Me.cmGrabar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.cmGrabar.Size = New System.Drawing.Size(206, 24)
        Me.cmGrabar.Text = "Grabar"
        '
        'cmCancelar
        '
        Me.cmCancelar.Name = "cmCancelar"
        Me.cmCancelar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.cmCancelar.Size = New System.Drawing.Size(206, 24)
        Me.cmCancelar.Text = "Cancelar"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(203, 6)
        '
        'cmEntradaManual
        '
        Me.cmEntradaManual.Name = "cmEntradaManual"
        Me.cmEntradaManual.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.cmEntradaManual.Size = New System.Drawing.Size(206, 24)
        Me.cmEntradaManual.Text = "Entrada Manual"
        '
        'cmSalidaManual
        '
        Me.cmSalidaManual.Name = "cmSalidaManual"
        Me.cmSalidaManual.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.cmSalidaManual.Size = New System.Drawing.Size(206, 24)
        Me.cmSalidaManual.Text = "Salida Manual"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(203, 6)
        '
        'cmSalir
        '
        Me.cmSalir.Name = "cmSalir"
        Me.cmSalir.Size = New System.Drawing.Size(206, 24)
        Me.cmSalir.Text = "Salir"
        '
        'panelBusquedaPesona
        '
        Me.panelBusquedaPesona.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelBusquedaPesona.Controls.Add(Me.ToolStrip1)
        Me.panelBusquedaPesona.Location = New System.Drawing.Point(16, 487)
        Me.panelBusquedaPesona.Margin = New System.Windows.Forms.Padding(4)
        Me.panelBusquedaPesona.Name = "panelBusquedaPesona"
        Me.panelBusquedaPesona.Size = New System.Drawing.Size(1364, 80)
        Me.panelBusquedaPesona.TabIndex = 4
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.btnEntradaM, Me.btnSalidaM, Me.ToolStripSeparator9, Me.ToolStripSeparator11, Me.ToolStripLabel7, Me.ToolStripSeparator10, Me.btnNuevo, Me.ToolStripSeparator2, Me.btnGrabar, Me.ToolStripSeparator3, Me.btnCancelar, Me.btnBorrar, Me.ToolStripSeparator4, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1360, 80)
        Me.ToolStrip1.TabIndex = 0
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(121, 77)
        Me.ToolStripLabel1.Text = "                            "
        '
        'btnEntradaM
        '
        Me.btnEntradaM.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnEntradaM.Image = My.Resources.Resources.entrada_manual_1
        Me.btnEntradaM.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnEntradaM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEntradaM.Name = "btnEntradaM"
        Me.btnEntradaM.Size = New System.Drawing.Size(191, 77)
        Me.btnEntradaM.Text = "Entrada Manual"
        '
        'btnSalidaM
        '
        Me.btnSalidaM.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSalidaM.Image = My.Resources.Resources.salida_manual_1
        Me.btnSalidaM.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalidaM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalidaM.Name = "btnSalidaM"
        Me.btnSalidaM.Size = New System.Drawing.Size(175, 77)
        Me.btnSalidaM.Text = "Salida Manual"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 80)
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 80)
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Enabled = False
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(89, 77)
        Me.ToolStripLabel7.Text = "                    "
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 80)
        '
        'btnNuevo
        '
        Me.btnNuevo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNuevo.Image = My.Resources.Resources.nuevo1
        Me.btnNuevo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(103, 77)
        Me.btnNuevo.Text = "Nueva"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 80)
        '
        'btnGrabar
        '
        Me.btnGrabar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnGrabar.Image = My.Resources.Resources.grabar41
        Me.btnGrabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(115, 77)
        Me.btnGrabar.Text = "Grabar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 80)
        '
        'btnCancelar
        '
        Me.btnCancelar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnCancelar.Image = My.Resources.Resources.cancelar2
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 77)
        Me.btnCancelar.Text = "Cancelar"
        '
        'btnBorrar
        '
        Me.btnBorrar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBorrar.Image = My.Resources.Resources.borrar3
        Me.btnBorrar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBorrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(101, 77)
        Me.btnBorrar.Text = "Borrar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 80)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.salir11
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(88, 77)
        Me.ToolStripButton1.Text = "Salir"
        '
        'panelEdicion
        '
        Me.panelEdicion.AutoScroll = True
        Me.panelEdicion.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelEdicion.ContextMenuStrip = Me.ContextMenuStrip1
        Me.panelEdicion.Controls.Add(Me.dtiFechaAlta)
        Me.panelEdicion.Controls.Add(Me.dtiVencimiento2)
        Me.panelEdicion.Controls.Add(Me.dtiVencimiento1)
        Me.panelEdicion.Controls.Add(Me.lblInfoFoto)
        Me.panelEdicion.Controls.Add(Me.btnWebCamCapturar)
        Me.panelEdicion.Controls.Add(Me.btnWebCamDesactivar)
        Me.panelEdicion.Controls.Add(Me.btnWebCamActivar)
        Me.panelEdicion.Controls.Add(Me.lblVencimiento2)
        Me.panelEdicion.Controls.Add(Me.lblVencimiento1)
        Me.panelEdicion.Controls.Add(Me.cbDestinoVisita)
        Me.panelEdicion.Controls.Add(Me.txtEmpresaVisita)
        Me.panelEdicion.Controls.Add(Me.Label5)
        Me.panelEdicion.Controls.Add(Me.Label7)
        Me.panelEdicion.Controls.Add(Me.lblTipoPersona)
        Me.panelEdicion.Controls.Add(Me.cbTipoPersona)
        Me.panelEdicion.Controls.Add(Me.lblPerfilAcceso)
        Me.panelEdicion.Controls.Add(Me.cbPerfilesAccesos)
        Me.panelEdicion.Controls.Add(Me.lblHuellas)
        Me.panelEdicion.Controls.Add(Me.ToolStrip3)
        Me.panelEdicion.Controls.Add(Me.txtFechaAlta)
        Me.panelEdicion.Controls.Add(Me.Label9)
        Me.panelEdicion.Controls.Add(Me.lblAgrupacion1)
        Me.panelEdicion.Controls.Add(Me.txtIDEnroll)
        Me.panelEdicion.Controls.Add(Me.txtNombre)
        Me.panelEdicion.Controls.Add(Me.txtApellido)
        Me.panelEdicion.Controls.Add(Me.cbAgrupacion1)
        Me.panelEdicion.Controls.Add(Me.txtLegajo)
        Me.panelEdicion.Controls.Add(Me.txtIDPersona)
        Me.panelEdicion.Controls.Add(Me.Label6)
        Me.panelEdicion.Controls.Add(Me.Label4)
        Me.panelEdicion.Controls.Add(Me.Label3)
        Me.panelEdicion.Controls.Add(Me.Label2)
        Me.panelEdicion.Controls.Add(Me.Label1)
        Me.panelEdicion.Controls.Add(Me.pbCamara)
        Me.panelEdicion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.panelEdicion.Location = New System.Drawing.Point(803, 33)
        Me.panelEdicion.Margin = New System.Windows.Forms.Padding(4)
        Me.panelEdicion.Name = "panelEdicion"
        Me.panelEdicion.Size = New System.Drawing.Size(581, 446)
        Me.panelEdicion.TabIndex = 1
        '
        'dtiFechaAlta
        '
        Me.dtiFechaAlta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtiFechaAlta.Location = New System.Drawing.Point(149, 411)
        Me.dtiFechaAlta.Name = "dtiFechaAlta"
        Me.dtiFechaAlta.Size = New System.Drawing.Size(102, 22)
        Me.dtiFechaAlta.TabIndex = 60
        Me.dtiFechaAlta.Visible = False
        '
        'dtiVencimiento2
        '
        Me.dtiVencimiento2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtiVencimiento2.Location = New System.Drawing.Point(153, 369)
        Me.dtiVencimiento2.Name = "dtiVencimiento2"
        Me.dtiVencimiento2.Size = New System.Drawing.Size(162, 22)
        Me.dtiVencimiento2.TabIndex = 59
        '
        'dtiVencimiento1
        '
        Me.dtiVencimiento1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtiVencimiento1.Location = New System.Drawing.Point(152, 341)
        Me.dtiVencimiento1.Name = "dtiVencimiento1"
        Me.dtiVencimiento1.Size = New System.Drawing.Size(164, 22)
        Me.dtiVencimiento1.TabIndex = 58
        '
        'lblInfoFoto
        '
        Me.lblInfoFoto.AutoSize = True
        Me.lblInfoFoto.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblInfoFoto.Location = New System.Drawing.Point(359, 171)
        Me.lblInfoFoto.Margin = New System.Windows.Forms.Padding(4)
        Me.lblInfoFoto.Name = "lblInfoFoto"
        Me.lblInfoFoto.Size = New System.Drawing.Size(50, 17)
        Me.lblInfoFoto.TabIndex = 57
        Me.lblInfoFoto.Text = "LabelX1"
        Me.lblInfoFoto.Visible = False
        '
        'btnWebCamCapturar
        '
        Me.btnWebCamCapturar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnWebCamCapturar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnWebCamCapturar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWebCamCapturar.Enabled = False
        Me.btnWebCamCapturar.Image = My.Resources.Resources.silueta
        Me.btnWebCamCapturar.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnWebCamCapturar.Location = New System.Drawing.Point(503, 36)
        Me.btnWebCamCapturar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnWebCamCapturar.Name = "btnWebCamCapturar"
        Me.btnWebCamCapturar.Size = New System.Drawing.Size(71, 47)
        Me.btnWebCamCapturar.TabIndex = 56
        '
        'btnWebCamDesactivar
        '
        Me.btnWebCamDesactivar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnWebCamDesactivar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnWebCamDesactivar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWebCamDesactivar.Image = My.Resources.Resources.WebCamDesactivar
        Me.btnWebCamDesactivar.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnWebCamDesactivar.Location = New System.Drawing.Point(420, 34)
        Me.btnWebCamDesactivar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnWebCamDesactivar.Name = "btnWebCamDesactivar"
        Me.btnWebCamDesactivar.Size = New System.Drawing.Size(71, 47)
        Me.btnWebCamDesactivar.TabIndex = 55
        '
        'btnWebCamActivar
        '
        Me.btnWebCamActivar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnWebCamActivar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnWebCamActivar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWebCamActivar.Image = My.Resources.Resources.WebCamActivar
        Me.btnWebCamActivar.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnWebCamActivar.Location = New System.Drawing.Point(340, 36)
        Me.btnWebCamActivar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnWebCamActivar.Name = "btnWebCamActivar"
        Me.btnWebCamActivar.Size = New System.Drawing.Size(71, 47)
        Me.btnWebCamActivar.TabIndex = 54
        '
        'lblVencimiento2
        '
        Me.lblVencimiento2.AutoSize = True
        Me.lblVencimiento2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblVencimiento2.Location = New System.Drawing.Point(55, 367)
        Me.lblVencimiento2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVencimiento2.Name = "lblVencimiento2"
        Me.lblVencimiento2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblVencimiento2.Size = New System.Drawing.Size(88, 17)
        Me.lblVencimiento2.TabIndex = 50
        Me.lblVencimiento2.Text = "Venc. Varios"
        '
        'lblVencimiento1
        '
        Me.lblVencimiento1.AutoSize = True
        Me.lblVencimiento1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblVencimiento1.Location = New System.Drawing.Point(52, 342)
        Me.lblVencimiento1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVencimiento1.Name = "lblVencimiento1"
        Me.lblVencimiento1.Size = New System.Drawing.Size(93, 17)
        Me.lblVencimiento1.TabIndex = 49
        Me.lblVencimiento1.Text = "Venc. Tarjeta"
        '
        'cbDestinoVisita
        '
        Me.cbDestinoVisita.DisplayMember = "Text"
        Me.cbDestinoVisita.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbDestinoVisita.FormattingEnabled = True
        Me.cbDestinoVisita.ItemHeight = 14
        Me.cbDestinoVisita.Location = New System.Drawing.Point(149, 309)
        Me.cbDestinoVisita.Margin = New System.Windows.Forms.Padding(4)
        Me.cbDestinoVisita.Name = "cbDestinoVisita"
        Me.cbDestinoVisita.Size = New System.Drawing.Size(169, 20)
        Me.cbDestinoVisita.TabIndex = 46
        '
        'txtEmpresaVisita
        '
        Me.txtEmpresaVisita.Border.Class = "TextBoxBorder"
        Me.txtEmpresaVisita.Location = New System.Drawing.Point(151, 282)
        Me.txtEmpresaVisita.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpresaVisita.Name = "txtEmpresaVisita"
        Me.txtEmpresaVisita.Size = New System.Drawing.Size(168, 22)
        Me.txtEmpresaVisita.TabIndex = 45
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(49, 315)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(92, 17)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Destino visita"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(43, 290)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 17)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Empresa Visita"
        '
        'lblTipoPersona
        '
        Me.lblTipoPersona.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTipoPersona.AutoSize = True
        Me.lblTipoPersona.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTipoPersona.Location = New System.Drawing.Point(27, 261)
        Me.lblTipoPersona.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTipoPersona.Name = "lblTipoPersona"
        Me.lblTipoPersona.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTipoPersona.Size = New System.Drawing.Size(93, 17)
        Me.lblTipoPersona.TabIndex = 42
        Me.lblTipoPersona.Text = "Tipo Persona"
        Me.lblTipoPersona.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'cbTipoPersona
        '
        Me.cbTipoPersona.DisplayMember = "Text"
        Me.cbTipoPersona.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbTipoPersona.FormattingEnabled = True
        Me.cbTipoPersona.ItemHeight = 14
        Me.cbTipoPersona.Location = New System.Drawing.Point(151, 255)
        Me.cbTipoPersona.Margin = New System.Windows.Forms.Padding(4)
        Me.cbTipoPersona.Name = "cbTipoPersona"
        Me.cbTipoPersona.Size = New System.Drawing.Size(169, 20)
        Me.cbTipoPersona.TabIndex = 10
        '
        'lblPerfilAcceso
        '
        Me.lblPerfilAcceso.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPerfilAcceso.AutoSize = True
        Me.lblPerfilAcceso.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPerfilAcceso.Location = New System.Drawing.Point(8, 235)
        Me.lblPerfilAcceso.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPerfilAcceso.Name = "lblPerfilAcceso"
        Me.lblPerfilAcceso.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPerfilAcceso.Size = New System.Drawing.Size(110, 17)
        Me.lblPerfilAcceso.TabIndex = 40
        Me.lblPerfilAcceso.Text = "Perfil de Acceso"
        Me.lblPerfilAcceso.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'cbPerfilesAccesos
        '
        Me.cbPerfilesAccesos.DisplayMember = "Text"
        Me.cbPerfilesAccesos.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbPerfilesAccesos.FormattingEnabled = True
        Me.cbPerfilesAccesos.ItemHeight = 14
        Me.cbPerfilesAccesos.Location = New System.Drawing.Point(151, 226)
        Me.cbPerfilesAccesos.Margin = New System.Windows.Forms.Padding(4)
        Me.cbPerfilesAccesos.Name = "cbPerfilesAccesos"
        Me.cbPerfilesAccesos.Size = New System.Drawing.Size(168, 20)
        Me.cbPerfilesAccesos.TabIndex = 9
        '
        'lblHuellas
        '
        Me.lblHuellas.AutoSize = True
        Me.lblHuellas.Location = New System.Drawing.Point(337, 306)
        Me.lblHuellas.Margin = New System.Windows.Forms.Padding(4)
        Me.lblHuellas.Name = "lblHuellas"
        Me.lblHuellas.Size = New System.Drawing.Size(121, 17)
        Me.lblHuellas.TabIndex = 36
        Me.lblHuellas.Text = "Cantidad de huellas:"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(581, 25)
        Me.ToolStrip3.TabIndex = 29
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripLabel6.Text = "Datos de la persona"
        '
        'txtFechaAlta
        '
        Me.txtFechaAlta.Border.Class = "TextBoxBorder"
        Me.txtFechaAlta.Location = New System.Drawing.Point(153, 62)
        Me.txtFechaAlta.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFechaAlta.Name = "txtFechaAlta"
        Me.txtFechaAlta.Size = New System.Drawing.Size(164, 22)
        Me.txtFechaAlta.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(47, 68)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 17)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Fecha de alta"
        '
        'lblAgrupacion1
        '
        Me.lblAgrupacion1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAgrupacion1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAgrupacion1.Location = New System.Drawing.Point(17, 198)
        Me.lblAgrupacion1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAgrupacion1.Name = "lblAgrupacion1"
        Me.lblAgrupacion1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAgrupacion1.Size = New System.Drawing.Size(100, 25)
        Me.lblAgrupacion1.TabIndex = 16
        Me.lblAgrupacion1.Text = "Label8"
        Me.lblAgrupacion1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtIDEnroll
        '
        Me.txtIDEnroll.Border.Class = "TextBoxBorder"
        Me.txtIDEnroll.Location = New System.Drawing.Point(151, 171)
        Me.txtIDEnroll.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIDEnroll.Name = "txtIDEnroll"
        Me.txtIDEnroll.Size = New System.Drawing.Size(168, 22)
        Me.txtIDEnroll.TabIndex = 7
        '
        'txtNombre
        '
        Me.txtNombre.Border.Class = "TextBoxBorder"
        Me.txtNombre.Location = New System.Drawing.Point(151, 143)
        Me.txtNombre.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(168, 22)
        Me.txtNombre.TabIndex = 6
        '
        'txtApellido
        '
        Me.txtApellido.Border.Class = "TextBoxBorder"
        Me.txtApellido.Location = New System.Drawing.Point(151, 116)
        Me.txtApellido.Margin = New System.Windows.Forms.Padding(4)
        Me.txtApellido.Name = "txtApellido"
        Me.txtApellido.Size = New System.Drawing.Size(168, 22)
        Me.txtApellido.TabIndex = 5
        '
        'cbAgrupacion1
        '
        Me.cbAgrupacion1.DisplayMember = "Text"
        Me.cbAgrupacion1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupacion1.FormattingEnabled = True
        Me.cbAgrupacion1.ItemHeight = 14
        Me.cbAgrupacion1.Location = New System.Drawing.Point(153, 199)
        Me.cbAgrupacion1.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAgrupacion1.Name = "cbAgrupacion1"
        Me.cbAgrupacion1.Size = New System.Drawing.Size(167, 20)
        Me.cbAgrupacion1.TabIndex = 8
        '
        'txtLegajo
        '
        Me.txtLegajo.Border.Class = "TextBoxBorder"
        Me.txtLegajo.Location = New System.Drawing.Point(151, 89)
        Me.txtLegajo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(168, 22)
        Me.txtLegajo.TabIndex = 4
        '
        'txtIDPersona
        '
        Me.txtIDPersona.Border.Class = "TextBoxBorder"
        Me.txtIDPersona.Enabled = False
        Me.txtIDPersona.Location = New System.Drawing.Point(151, 36)
        Me.txtIDPersona.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIDPersona.Name = "txtIDPersona"
        Me.txtIDPersona.Size = New System.Drawing.Size(168, 22)
        Me.txtIDPersona.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(51, 171)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(92, 25)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Id FIchada"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(84, 151)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Nombre"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(84, 124)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Apellido"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(60, 97)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Documento"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(69, 44)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "IdPersona"
        '
        'pbCamara
        '
        Me.pbCamara.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbCamara.Image = My.Resources.Resources.silueta
        Me.pbCamara.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pbCamara.Location = New System.Drawing.Point(340, 89)
        Me.pbCamara.Margin = New System.Windows.Forms.Padding(4)
        Me.pbCamara.Name = "pbCamara"
        Me.pbCamara.Size = New System.Drawing.Size(234, 209)
        Me.pbCamara.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbCamara.TabIndex = 15
        Me.pbCamara.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1392, 28)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNueva, Me.tsmEditar, Me.tsmBorrar, Me.ToolStripMenuItem5, Me.tsmGrabar, Me.tsmCancelar, Me.ToolStripMenuItem6, Me.tsmSalir})
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(58, 24)
        Me.MenuToolStripMenuItem.Text = "Menu"
        '
        'tsmNueva
        '
        Me.tsmNueva.Name = "tsmNueva"
        Me.tsmNueva.Size = New System.Drawing.Size(145, 26)
        Me.tsmNueva.Text = "Nueva"
        '
        'tsmEditar
        '
        Me.tsmEditar.Name = "tsmEditar"
        Me.tsmEditar.Size = New System.Drawing.Size(145, 26)
        Me.tsmEditar.Text = "Editar"
        '
        'tsmBorrar
        '
        Me.tsmBorrar.Name = "tsmBorrar"
        Me.tsmBorrar.Size = New System.Drawing.Size(145, 26)
        Me.tsmBorrar.Text = "Borrar"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(142, 6)
        '
        'tsmGrabar
        '
        Me.tsmGrabar.Name = "tsmGrabar"
        Me.tsmGrabar.Size = New System.Drawing.Size(145, 26)
        Me.tsmGrabar.Text = "Grabar"
        '
        'tsmCancelar
        '
        Me.tsmCancelar.Name = "tsmCancelar"
        Me.tsmCancelar.Size = New System.Drawing.Size(145, 26)
        Me.tsmCancelar.Text = "Cancellar"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(142, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(145, 26)
        Me.tsmSalir.Text = "Sallir"
        '
        'FormAccesosGestionVisitas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1392, 573)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.panelEdicion)
        Me.Controls.Add(Me.panelListaPersonas)
        Me.Controls.Add(Me.panelBusquedaPesona)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormAccesosGestionVisitas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestion de visitas"
        Me.panelListaPersonas.ResumeLayout(False)
        Me.panelListaPersonas.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.panelBusquedaPesona.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelEdicion.ResumeLayout(False)
        Me.panelEdicion.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.pbCamara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
