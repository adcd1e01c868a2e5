Partial Class formUsuarios
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBorrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbBuscarPor = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtDato = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.lvUsuarios = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NuevoUsuarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarUsuarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmBaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelDatos = New System.Windows.Forms.Panel()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.txtClave = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtLogin = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtApellido = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtId = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.panelPermisos = New System.Windows.Forms.Panel()
        Me.ebPermisos = New DevComponents.DotNetBar.ExplorerBar()
        Me.ebGrupoSistema = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.chkSistemasCfg = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkUsuarios = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkAuditoria = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkMantenimiento = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ebGrupoComunicacion = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.chkCfgComunicacion = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkEstaciones = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkRegistradores = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkRegistros = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkDownload = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkUpload = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ebGrupoPersonas = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.chkGrupos = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkPersonas = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkPersonasListado = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkSincro = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ebGrupoAsistencia = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.chkCfgAsistencia = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkProcesos = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkConceptos = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkHorarios = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkJustificaciones = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkFeriados = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkCategorias = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkNovedades = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkMMDFichadas = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkMMDHorario = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkMMDJustificaciones = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkMMDOtros = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkAsistenciaReportes = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ebGrupoAccesos = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.chkAccesosCFG = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkAccesosHorarios = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkAccesosAccesos = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkAccesosPerfiles = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkAccesosNotificaciones = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkAccesosOperaciones = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkVisitas = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkVisitasManual = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkAccesosReportes = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.AccionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeleccionarTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeleccionarNingunoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SallirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkEnvioReportes = New DevComponents.DotNetBar.CheckBoxItem()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.panelDatos.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.panelPermisos.SuspendLayout()
        CType(Me.ebPermisos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.ToolStrip4)
        Me.Panel1.Location = New System.Drawing.Point(7, 538)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1341, 82)
        Me.Panel1.TabIndex = 0
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevo, Me.ToolStripSeparator3, Me.btnGrabar, Me.ToolStripSeparator4, Me.btnCancelar, Me.ToolStripSeparator5, Me.btnBorrar, Me.ToolStripSeparator6, Me.btnSalir})
        Me.ToolStrip4.Location = New System.Drawing.Point(648, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(689, 82)
        Me.ToolStrip4.TabIndex = 16
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'btnNuevo
        '
        Me.btnNuevo.Image = My.Resources.Resources.nuevo1
        Me.btnNuevo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(104, 79)
        Me.btnNuevo.Text = "Nuevo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 82)
        '
        'btnGrabar
        '
        Me.btnGrabar.Image = My.Resources.Resources.grabar41
        Me.btnGrabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(115, 79)
        Me.btnGrabar.Text = "Grabar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 82)
        '
        'btnCancelar
        '
        Me.btnCancelar.Image = My.Resources.Resources.cancelar2
        Me.btnCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 79)
        Me.btnCancelar.Text = "Cancelar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 82)
        '
        'btnBorrar
        '
        Me.btnBorrar.Image = My.Resources.Resources.borrar3
        Me.btnBorrar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBorrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(101, 79)
        Me.btnBorrar.Text = "Borrar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 82)
        '
        'btnSalir
        '
        Me.btnSalir.Image = My.Resources.Resources.salir11
        Me.btnSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(88, 79)
        Me.btnSalir.Text = "Salir"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Controls.Add(Me.lvUsuarios)
        Me.Panel2.Location = New System.Drawing.Point(7, 33)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(675, 498)
        Me.Panel2.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cbBuscarPor, Me.ToolStripLabel2, Me.txtDato, Me.btnBuscar, Me.ToolStripLabel7, Me.ToolStripLabel8})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(675, 28)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(79, 25)
        Me.ToolStripLabel1.Text = "Buscar por"
        '
        'cbBuscarPor
        '
        Me.cbBuscarPor.Name = "cbBuscarPor"
        Me.cbBuscarPor.Size = New System.Drawing.Size(160, 28)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(42, 25)
        Me.ToolStripLabel2.Text = "Dato"
        '
        'txtDato
        '
        Me.txtDato.Name = "txtDato"
        Me.txtDato.Size = New System.Drawing.Size(132, 28)
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btnBuscar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBuscar.Image = My.Resources.Resources.buscar3
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(76, 25)
        Me.btnBuscar.Text = "Buscar"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.IsLink = True
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(49, 25)
        Me.ToolStripLabel7.Text = "Todos"
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.IsLink = True
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(66, 25)
        Me.ToolStripLabel8.Text = "Ninguno"
        '
        'lvUsuarios
        '
        Me.lvUsuarios.Border.Class = "ListViewBorder"
        Me.lvUsuarios.CheckBoxes = True
        Me.lvUsuarios.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvUsuarios.FullRowSelect = True
        Me.lvUsuarios.Location = New System.Drawing.Point(0, 34)
        Me.lvUsuarios.Margin = New System.Windows.Forms.Padding(4)
        Me.lvUsuarios.MultiSelect = False
        Me.lvUsuarios.Name = "lvUsuarios"
        Me.lvUsuarios.Size = New System.Drawing.Size(671, 463)
        Me.lvUsuarios.TabIndex = 0
        Me.lvUsuarios.UseCompatibleStateImageBehavior = False
        Me.lvUsuarios.View = System.Windows.Forms.View.Details
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoUsuarioToolStripMenuItem, Me.BorrarUsuarioToolStripMenuItem, Me.ToolStripMenuItem3, Me.cmNuevo, Me.cmBaja, Me.cmEditar, Me.CancelarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(136, 154)
        '
        'NuevoUsuarioToolStripMenuItem
        '
        Me.NuevoUsuarioToolStripMenuItem.Name = "NuevoUsuarioToolStripMenuItem"
        Me.NuevoUsuarioToolStripMenuItem.Size = New System.Drawing.Size(135, 24)
        Me.NuevoUsuarioToolStripMenuItem.Text = "Todos"
        '
        'BorrarUsuarioToolStripMenuItem
        '
        Me.BorrarUsuarioToolStripMenuItem.Name = "BorrarUsuarioToolStripMenuItem"
        Me.BorrarUsuarioToolStripMenuItem.Size = New System.Drawing.Size(135, 24)
        Me.BorrarUsuarioToolStripMenuItem.Text = "Ninguno"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(132, 6)
        '
        'cmNuevo
        '
        Me.cmNuevo.Name = "cmNuevo"
        Me.cmNuevo.Size = New System.Drawing.Size(135, 24)
        Me.cmNuevo.Text = "Nuevo"
        '
        'cmBaja
        '
        Me.cmBaja.Name = "cmBaja"
        Me.cmBaja.Size = New System.Drawing.Size(135, 24)
        Me.cmBaja.Text = "Borrar"
        '
        'cmEditar
        '
        Me.cmEditar.Name = "cmEditar"
        Me.cmEditar.Size = New System.Drawing.Size(135, 24)
        Me.cmEditar.Text = "Editar"
        '
        'CancelarToolStripMenuItem
        '
        Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
        Me.CancelarToolStripMenuItem.Size = New System.Drawing.Size(135, 24)
        Me.CancelarToolStripMenuItem.Text = "Cancelar"
        '
        'panelDatos
        '
        Me.panelDatos.BackColor = System.Drawing.SystemColors.Control
        Me.panelDatos.Controls.Add(Me.LabelX16)
        Me.panelDatos.Controls.Add(Me.LabelX6)
        Me.panelDatos.Controls.Add(Me.txtClave)
        Me.panelDatos.Controls.Add(Me.txtLogin)
        Me.panelDatos.Controls.Add(Me.txtNombre)
        Me.panelDatos.Controls.Add(Me.txtApellido)
        Me.panelDatos.Controls.Add(Me.LabelX5)
        Me.panelDatos.Controls.Add(Me.LabelX4)
        Me.panelDatos.Controls.Add(Me.LabelX3)
        Me.panelDatos.Controls.Add(Me.LabelX2)
        Me.panelDatos.Controls.Add(Me.LabelX1)
        Me.panelDatos.Controls.Add(Me.txtId)
        Me.panelDatos.Controls.Add(Me.ToolStrip2)
        Me.panelDatos.Location = New System.Drawing.Point(689, 33)
        Me.panelDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.panelDatos.Name = "panelDatos"
        Me.panelDatos.Size = New System.Drawing.Size(292, 497)
        Me.panelDatos.TabIndex = 2
        '
        'LabelX16
        '
        Me.LabelX16.AutoSize = True
        Me.LabelX16.Location = New System.Drawing.Point(60, 255)
        Me.LabelX16.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.SingleLineColor = System.Drawing.SystemColors.ControlText
        Me.LabelX16.Size = New System.Drawing.Size(168, 17)
        Me.LabelX16.TabIndex = 24
        Me.LabelX16.Text = "ingresar al sistema (LOGIN)."
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Location = New System.Drawing.Point(60, 236)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.SingleLineColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6.Size = New System.Drawing.Size(142, 17)
        Me.LabelX6.TabIndex = 13
        Me.LabelX6.Text = "(*): Este es el dato  para"
        '
        'txtClave
        '
        Me.txtClave.Border.Class = "TextBoxBorder"
        Me.txtClave.Location = New System.Drawing.Point(123, 183)
        Me.txtClave.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClave.Name = "txtClave"
        Me.txtClave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtClave.Size = New System.Drawing.Size(143, 22)
        Me.txtClave.TabIndex = 10
        '
        'txtLogin
        '
        Me.txtLogin.Border.Class = "TextBoxBorder"
        Me.txtLogin.Location = New System.Drawing.Point(123, 151)
        Me.txtLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(143, 22)
        Me.txtLogin.TabIndex = 9
        '
        'txtNombre
        '
        Me.txtNombre.Border.Class = "TextBoxBorder"
        Me.txtNombre.Location = New System.Drawing.Point(123, 117)
        Me.txtNombre.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(143, 22)
        Me.txtNombre.TabIndex = 8
        '
        'txtApellido
        '
        Me.txtApellido.Border.Class = "TextBoxBorder"
        Me.txtApellido.Location = New System.Drawing.Point(123, 85)
        Me.txtApellido.Margin = New System.Windows.Forms.Padding(4)
        Me.txtApellido.Name = "txtApellido"
        Me.txtApellido.Size = New System.Drawing.Size(143, 22)
        Me.txtApellido.TabIndex = 7
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Location = New System.Drawing.Point(60, 190)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(36, 17)
        Me.LabelX5.TabIndex = 6
        Me.LabelX5.Text = "Clave"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(28, 158)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(65, 17)
        Me.LabelX4.TabIndex = 5
        Me.LabelX4.Text = "Usuario (*)"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(45, 91)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(49, 17)
        Me.LabelX3.TabIndex = 4
        Me.LabelX3.Text = "Apellido"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(45, 123)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(49, 17)
        Me.LabelX2.TabIndex = 3
        Me.LabelX2.Text = "Nombre"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(31, 60)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(62, 17)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = "Id Usuario"
        '
        'txtId
        '
        Me.txtId.Border.Class = "TextBoxBorder"
        Me.txtId.Location = New System.Drawing.Point(123, 53)
        Me.txtId.Margin = New System.Windows.Forms.Padding(4)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(143, 22)
        Me.txtId.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(292, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripLabel3.Text = "Datos del usuario"
        '
        'panelPermisos
        '
        Me.panelPermisos.BackColor = System.Drawing.SystemColors.Control
        Me.panelPermisos.Controls.Add(Me.ebPermisos)
        Me.panelPermisos.Controls.Add(Me.ToolStrip3)
        Me.panelPermisos.Location = New System.Drawing.Point(989, 33)
        Me.panelPermisos.Margin = New System.Windows.Forms.Padding(4)
        Me.panelPermisos.Name = "panelPermisos"
        Me.panelPermisos.Size = New System.Drawing.Size(356, 497)
        Me.panelPermisos.TabIndex = 29
        '
        'ebPermisos
        '
        Me.ebPermisos.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.ebPermisos.BackColor = System.Drawing.SystemColors.Control
        '
        '
        '
        Me.ebPermisos.BackStyle.BackColor = System.Drawing.SystemColors.Control
        Me.ebPermisos.BackStyle.BackColor2 = System.Drawing.SystemColors.ControlLight
        Me.ebPermisos.BackStyle.BackColorGradientAngle = 90
        Me.ebPermisos.GroupImages = Nothing
        Me.ebPermisos.Groups.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ebGrupoSistema, Me.ebGrupoComunicacion, Me.ebGrupoPersonas, Me.ebGrupoAsistencia, Me.ebGrupoAccesos})
        Me.ebPermisos.Images = Nothing
        Me.ebPermisos.Location = New System.Drawing.Point(15, 34)
        Me.ebPermisos.Margin = New System.Windows.Forms.Padding(4)
        Me.ebPermisos.Name = "ebPermisos"
        Me.ebPermisos.Size = New System.Drawing.Size(320, 459)
        Me.ebPermisos.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.ListView
        Me.ebPermisos.TabIndex = 37
        Me.ebPermisos.ThemeAware = True
        '
        'ebGrupoSistema
        '
        Me.ebGrupoSistema.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoSistema.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoSistema.BackStyle.BorderBottomWidth = 1
        Me.ebGrupoSistema.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebGrupoSistema.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoSistema.BackStyle.BorderLeftWidth = 1
        Me.ebGrupoSistema.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoSistema.BackStyle.BorderRightWidth = 1
        Me.ebGrupoSistema.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebGrupoSistema.Expanded = True
        Me.ebGrupoSistema.Name = "ebGrupoSistema"
        Me.ebGrupoSistema.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.ListView
        Me.ebGrupoSistema.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkSistemasCfg, Me.chkUsuarios, Me.chkAuditoria, Me.chkMantenimiento, Me.chkEnvioReportes})
        Me.ebGrupoSistema.Text = "Sistema"
        '
        '
        '
        Me.ebGrupoSistema.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoSistema.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoSistema.TitleHotStyle.CornerDiameter = 3
        Me.ebGrupoSistema.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoSistema.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoSistema.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        '
        '
        Me.ebGrupoSistema.TitleStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoSistema.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoSistema.TitleStyle.CornerDiameter = 3
        Me.ebGrupoSistema.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoSistema.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoSistema.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'chkSistemasCfg
        '
        Me.chkSistemasCfg.Name = "chkSistemasCfg"
        Me.chkSistemasCfg.Text = "Configuracion Gral."
        Me.chkSistemasCfg.ThemeAware = True
        '
        'chkUsuarios
        '
        Me.chkUsuarios.Name = "chkUsuarios"
        Me.chkUsuarios.Text = "ABM Usuarios"
        Me.chkUsuarios.ThemeAware = True
        '
        'chkAuditoria
        '
        Me.chkAuditoria.Name = "chkAuditoria"
        Me.chkAuditoria.Text = "Auditoria"
        Me.chkAuditoria.ThemeAware = True
        '
        'chkMantenimiento
        '
        Me.chkMantenimiento.Name = "chkMantenimiento"
        Me.chkMantenimiento.Text = "Mantenimiento"
        Me.chkMantenimiento.ThemeAware = True
        '
        'ebGrupoComunicacion
        '
        Me.ebGrupoComunicacion.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoComunicacion.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoComunicacion.BackStyle.BorderBottomWidth = 1
        Me.ebGrupoComunicacion.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebGrupoComunicacion.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoComunicacion.BackStyle.BorderLeftWidth = 1
        Me.ebGrupoComunicacion.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoComunicacion.BackStyle.BorderRightWidth = 1
        Me.ebGrupoComunicacion.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebGrupoComunicacion.Name = "ebGrupoComunicacion"
        Me.ebGrupoComunicacion.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.ListView
        Me.ebGrupoComunicacion.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkCfgComunicacion, Me.chkEstaciones, Me.chkRegistradores, Me.chkRegistros, Me.chkDownload, Me.chkUpload})
        Me.ebGrupoComunicacion.Text = "Comunicacion"
        '
        '
        '
        Me.ebGrupoComunicacion.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoComunicacion.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoComunicacion.TitleHotStyle.CornerDiameter = 3
        Me.ebGrupoComunicacion.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoComunicacion.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoComunicacion.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        '
        '
        Me.ebGrupoComunicacion.TitleStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoComunicacion.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoComunicacion.TitleStyle.CornerDiameter = 3
        Me.ebGrupoComunicacion.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoComunicacion.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoComunicacion.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'chkCfgComunicacion
        '
        Me.chkCfgComunicacion.Name = "chkCfgComunicacion"
        Me.chkCfgComunicacion.Text = "Parametros"
        Me.chkCfgComunicacion.ThemeAware = True
        '
        'chkEstaciones
        '
        Me.chkEstaciones.Name = "chkEstaciones"
        Me.chkEstaciones.Text = "Estaciones"
        Me.chkEstaciones.ThemeAware = True
        '
        'chkRegistradores
        '
        Me.chkRegistradores.Name = "chkRegistradores"
        Me.chkRegistradores.Text = "ABM Registradores"
        Me.chkRegistradores.ThemeAware = True
        '
        'chkRegistros
        '
        Me.chkRegistros.Name = "chkRegistros"
        Me.chkRegistros.Text = "Gestion de Registraciones"
        Me.chkRegistros.ThemeAware = True
        '
        'chkDownload
        '
        Me.chkDownload.Name = "chkDownload"
        Me.chkDownload.Text = "Descargar huellas e info de personas"
        Me.chkDownload.ThemeAware = True
        '
        'chkUpload
        '
        Me.chkUpload.Name = "chkUpload"
        Me.chkUpload.Text = "Subir huellas e info de personas"
        Me.chkUpload.ThemeAware = True
        '
        'ebGrupoPersonas
        '
        Me.ebGrupoPersonas.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoPersonas.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoPersonas.BackStyle.BorderBottomWidth = 1
        Me.ebGrupoPersonas.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebGrupoPersonas.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoPersonas.BackStyle.BorderLeftWidth = 1
        Me.ebGrupoPersonas.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoPersonas.BackStyle.BorderRightWidth = 1
        Me.ebGrupoPersonas.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebGrupoPersonas.Name = "ebGrupoPersonas"
        Me.ebGrupoPersonas.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.ListView
        Me.ebGrupoPersonas.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkGrupos, Me.chkPersonas, Me.chkPersonasListado, Me.chkSincro})
        Me.ebGrupoPersonas.Text = "Gestion de personas"
        '
        '
        '
        Me.ebGrupoPersonas.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoPersonas.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoPersonas.TitleHotStyle.CornerDiameter = 3
        Me.ebGrupoPersonas.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoPersonas.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoPersonas.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        '
        '
        Me.ebGrupoPersonas.TitleStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoPersonas.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoPersonas.TitleStyle.CornerDiameter = 3
        Me.ebGrupoPersonas.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoPersonas.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoPersonas.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'chkGrupos
        '
        Me.chkGrupos.Name = "chkGrupos"
        Me.chkGrupos.Text = "Agrupaciones y grupos"
        Me.chkGrupos.ThemeAware = True
        '
        'chkPersonas
        '
        Me.chkPersonas.Name = "chkPersonas"
        Me.chkPersonas.Text = "Gestion de personas"
        Me.chkPersonas.ThemeAware = True
        '
        'chkPersonasListado
        '
        Me.chkPersonasListado.Name = "chkPersonasListado"
        Me.chkPersonasListado.Text = "Gestion de personas - Listados"
        Me.chkPersonasListado.ThemeAware = True
        '
        'chkSincro
        '
        Me.chkSincro.Name = "chkSincro"
        Me.chkSincro.Text = "Sincronizar Personas"
        Me.chkSincro.ThemeAware = True
        '
        'ebGrupoAsistencia
        '
        Me.ebGrupoAsistencia.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoAsistencia.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoAsistencia.BackStyle.BorderBottomWidth = 1
        Me.ebGrupoAsistencia.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebGrupoAsistencia.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoAsistencia.BackStyle.BorderLeftWidth = 1
        Me.ebGrupoAsistencia.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoAsistencia.BackStyle.BorderRightWidth = 1
        Me.ebGrupoAsistencia.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebGrupoAsistencia.Expanded = True
        Me.ebGrupoAsistencia.Name = "ebGrupoAsistencia"
        Me.ebGrupoAsistencia.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.ListView
        Me.ebGrupoAsistencia.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkCfgAsistencia, Me.chkProcesos, Me.chkConceptos, Me.chkHorarios, Me.chkJustificaciones, Me.chkFeriados, Me.chkCategorias, Me.chkNovedades, Me.chkMMDFichadas, Me.chkMMDHorario, Me.chkMMDJustificaciones, Me.chkMMDOtros, Me.chkAsistenciaReportes})
        Me.ebGrupoAsistencia.Text = "Tiempo y Asistencia"
        '
        '
        '
        Me.ebGrupoAsistencia.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoAsistencia.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoAsistencia.TitleHotStyle.CornerDiameter = 3
        Me.ebGrupoAsistencia.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoAsistencia.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoAsistencia.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        '
        '
        Me.ebGrupoAsistencia.TitleStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoAsistencia.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoAsistencia.TitleStyle.CornerDiameter = 3
        Me.ebGrupoAsistencia.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoAsistencia.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoAsistencia.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'chkCfgAsistencia
        '
        Me.chkCfgAsistencia.Name = "chkCfgAsistencia"
        Me.chkCfgAsistencia.Text = "Parametros"
        Me.chkCfgAsistencia.ThemeAware = True
        '
        'chkProcesos
        '
        Me.chkProcesos.Name = "chkProcesos"
        Me.chkProcesos.Text = "Procesos"
        Me.chkProcesos.ThemeAware = True
        '
        'chkConceptos
        '
        Me.chkConceptos.Name = "chkConceptos"
        Me.chkConceptos.Text = "Edicion Conceptos"
        Me.chkConceptos.ThemeAware = True
        '
        'chkHorarios
        '
        Me.chkHorarios.Name = "chkHorarios"
        Me.chkHorarios.Text = "ABM Horarios"
        Me.chkHorarios.ThemeAware = True
        '
        'chkJustificaciones
        '
        Me.chkJustificaciones.Name = "chkJustificaciones"
        Me.chkJustificaciones.Text = "ABM Justificaciones"
        Me.chkJustificaciones.ThemeAware = True
        '
        'chkFeriados
        '
        Me.chkFeriados.Name = "chkFeriados"
        Me.chkFeriados.Text = "ABM Feriados"
        Me.chkFeriados.ThemeAware = True
        '
        'chkCategorias
        '
        Me.chkCategorias.Name = "chkCategorias"
        Me.chkCategorias.Text = "ABM Categorias"
        Me.chkCategorias.ThemeAware = True
        '
        'chkNovedades
        '
        Me.chkNovedades.Name = "chkNovedades"
        Me.chkNovedades.Text = "ABM Novedades"
        Me.chkNovedades.ThemeAware = True
        '
        'chkMMDFichadas
        '
        Me.chkMMDFichadas.Name = "chkMMDFichadas"
        Me.chkMMDFichadas.Text = "MMD Fichadas"
        Me.chkMMDFichadas.ThemeAware = True
        '
        'chkMMDHorario
        '
        Me.chkMMDHorario.Name = "chkMMDHorario"
        Me.chkMMDHorario.Text = "MMD Horario"
        Me.chkMMDHorario.ThemeAware = True
        '
        'chkMMDJustificaciones
        '
        Me.chkMMDJustificaciones.Name = "chkMMDJustificaciones"
        Me.chkMMDJustificaciones.Text = "MMD Justificaciones"
        Me.chkMMDJustificaciones.ThemeAware = True
        '
        'chkMMDOtros
        '
        Me.chkMMDOtros.Name = "chkMMDOtros"
        Me.chkMMDOtros.Text = "MMD Otros"
        Me.chkMMDOtros.ThemeAware = True
        '
        'chkAsistenciaReportes
        '
        Me.chkAsistenciaReportes.Name = "chkAsistenciaReportes"
        Me.chkAsistenciaReportes.Text = "Reportes"
        Me.chkAsistenciaReportes.ThemeAware = True
        '
        'ebGrupoAccesos
        '
        Me.ebGrupoAccesos.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoAccesos.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoAccesos.BackStyle.BorderBottomWidth = 1
        Me.ebGrupoAccesos.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebGrupoAccesos.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoAccesos.BackStyle.BorderLeftWidth = 1
        Me.ebGrupoAccesos.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoAccesos.BackStyle.BorderRightWidth = 1
        Me.ebGrupoAccesos.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebGrupoAccesos.Name = "ebGrupoAccesos"
        Me.ebGrupoAccesos.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.ListView
        Me.ebGrupoAccesos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkAccesosCFG, Me.chkAccesosHorarios, Me.chkAccesosAccesos, Me.chkAccesosPerfiles, Me.chkAccesosNotificaciones, Me.chkAccesosOperaciones, Me.chkVisitas, Me.chkVisitasManual, Me.chkAccesosReportes})
        Me.ebGrupoAccesos.Text = "Control de Accesos"
        '
        '
        '
        Me.ebGrupoAccesos.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoAccesos.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoAccesos.TitleHotStyle.CornerDiameter = 3
        Me.ebGrupoAccesos.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoAccesos.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoAccesos.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        '
        '
        Me.ebGrupoAccesos.TitleStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoAccesos.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoAccesos.TitleStyle.CornerDiameter = 3
        Me.ebGrupoAccesos.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoAccesos.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoAccesos.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'chkAccesosCFG
        '
        Me.chkAccesosCFG.Name = "chkAccesosCFG"
        Me.chkAccesosCFG.Text = "Parametros"
        Me.chkAccesosCFG.ThemeAware = True
        '
        'chkAccesosHorarios
        '
        Me.chkAccesosHorarios.Name = "chkAccesosHorarios"
        Me.chkAccesosHorarios.Text = "ABM Horarios"
        Me.chkAccesosHorarios.ThemeAware = True
        '
        'chkAccesosAccesos
        '
        Me.chkAccesosAccesos.Name = "chkAccesosAccesos"
        Me.chkAccesosAccesos.Text = "ABM Accesos"
        Me.chkAccesosAccesos.ThemeAware = True
        '
        'chkAccesosPerfiles
        '
        Me.chkAccesosPerfiles.Name = "chkAccesosPerfiles"
        Me.chkAccesosPerfiles.Text = "ABM Perfiles de accesos"
        Me.chkAccesosPerfiles.ThemeAware = True
        '
        'chkAccesosNotificaciones
        '
        Me.chkAccesosNotificaciones.Name = "chkAccesosNotificaciones"
        Me.chkAccesosNotificaciones.Text = "ABM Notificaciones"
        Me.chkAccesosNotificaciones.ThemeAware = True
        '
        'chkAccesosOperaciones
        '
        Me.chkAccesosOperaciones.Name = "chkAccesosOperaciones"
        Me.chkAccesosOperaciones.Text = "Operaciones"
        Me.chkAccesosOperaciones.ThemeAware = True
        '
        'chkVisitas
        '
        Me.chkVisitas.Name = "chkVisitas"
        Me.chkVisitas.Text = "Gestion de visitas"
        Me.chkVisitas.ThemeAware = True
        '
        'chkVisitasManual
        '
        Me.chkVisitasManual.Name = "chkVisitasManual"
        Me.chkVisitasManual.Text = "Gestion de visitas E S Manual"
        Me.chkVisitasManual.ThemeAware = True
        '
        'chkAccesosReportes
        '
        Me.chkAccesosReportes.Name = "chkAccesosReportes"
        Me.chkAccesosReportes.Text = "Reportes"
        Me.chkAccesosReportes.ThemeAware = True
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.ToolStripSeparator1, Me.ToolStripLabel5, Me.ToolStripSeparator2, Me.ToolStripLabel6})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(356, 25)
        Me.ToolStrip3.TabIndex = 29
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripLabel4.Text = "     Permisos                    "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline)
        Me.ToolStripLabel5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel5.IsLink = True
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripLabel5.Text = "Todos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel6.IsLink = True
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripLabel6.Text = "Ninguno"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccionesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1356, 28)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AccionesToolStripMenuItem
        '
        Me.AccionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmBaja, Me.tsmEditar, Me.tsmGrabar, Me.ToolStripMenuItem1, Me.SeleccionarTodosToolStripMenuItem, Me.SeleccionarNingunoToolStripMenuItem, Me.ToolStripMenuItem2, Me.SallirToolStripMenuItem})
        Me.AccionesToolStripMenuItem.Name = "AccionesToolStripMenuItem"
        Me.AccionesToolStripMenuItem.Size = New System.Drawing.Size(58, 24)
        Me.AccionesToolStripMenuItem.Text = "Menu"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmNuevo.Size = New System.Drawing.Size(161, 26)
        Me.tsmNuevo.Text = "Nuevo"
        '
        'tsmBaja
        '
        Me.tsmBaja.Name = "tsmBaja"
        Me.tsmBaja.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.tsmBaja.Size = New System.Drawing.Size(161, 26)
        Me.tsmBaja.Text = "Borrar"
        '
        'tsmEditar
        '
        Me.tsmEditar.Name = "tsmEditar"
        Me.tsmEditar.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmEditar.Size = New System.Drawing.Size(161, 26)
        Me.tsmEditar.Text = "Editar"
        '
        'tsmGrabar
        '
        Me.tsmGrabar.Name = "tsmGrabar"
        Me.tsmGrabar.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.tsmGrabar.Size = New System.Drawing.Size(161, 26)
        Me.tsmGrabar.Text = "Grabar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(158, 6)
        '
        'SeleccionarTodosToolStripMenuItem
        '
        Me.SeleccionarTodosToolStripMenuItem.Name = "SeleccionarTodosToolStripMenuItem"
        Me.SeleccionarTodosToolStripMenuItem.Size = New System.Drawing.Size(161, 26)
        Me.SeleccionarTodosToolStripMenuItem.Text = "Todos"
        '
        'SeleccionarNingunoToolStripMenuItem
        '
        Me.SeleccionarNingunoToolStripMenuItem.Name = "SeleccionarNingunoToolStripMenuItem"
        Me.SeleccionarNingunoToolStripMenuItem.Size = New System.Drawing.Size(161, 26)
        Me.SeleccionarNingunoToolStripMenuItem.Text = "Ninguno"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(158, 6)
        '
        'SallirToolStripMenuItem
        '
        Me.SallirToolStripMenuItem.Name = "SallirToolStripMenuItem"
        Me.SallirToolStripMenuItem.Size = New System.Drawing.Size(161, 26)
        Me.SallirToolStripMenuItem.Text = "Sallir"
        '
        'chkEnvioReportes
        '
        Me.chkEnvioReportes.Name = "chkEnvioReportes"
        Me.chkEnvioReportes.Text = "Envio Reportes"
        Me.chkEnvioReportes.ThemeAware = True
        '
        'formUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(1356, 630)
        Me.Controls.Add(Me.panelPermisos)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.panelDatos)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "formUsuarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ABM de Usuarios"
        Me.Panel1.ResumeLayout(false)
        Me.ToolStrip4.ResumeLayout(false)
        Me.ToolStrip4.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.ContextMenuStrip1.ResumeLayout(false)
        Me.panelDatos.ResumeLayout(false)
        Me.panelDatos.PerformLayout
        Me.ToolStrip2.ResumeLayout(false)
        Me.ToolStrip2.PerformLayout
        Me.panelPermisos.ResumeLayout(false)
        Me.panelPermisos.PerformLayout
        CType(Me.ebPermisos,System.ComponentModel.ISupportInitialize).EndInit
        Me.ToolStrip3.ResumeLayout(false)
        Me.ToolStrip3.PerformLayout
        Me.MenuStrip1.ResumeLayout(false)
        Me.MenuStrip1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class
