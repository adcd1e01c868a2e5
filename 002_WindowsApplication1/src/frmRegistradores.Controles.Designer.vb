Partial Class frmRegistradores
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistradores))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnMasOperaciones = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.btnFechaHora = New System.Windows.Forms.ToolStripButton()
        Me.btnAdministradores = New System.Windows.Forms.ToolStripButton()
        Me.btnConexion = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PanelMasOperaciones = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbFichadas = New System.Windows.Forms.RadioButton()
        Me.optReiniciar = New System.Windows.Forms.RadioButton()
        Me.rbUsuarios = New System.Windows.Forms.RadioButton()
        Me.rbHuellas = New System.Windows.Forms.RadioButton()
        Me.opcActivar = New System.Windows.Forms.RadioButton()
        Me.opcAccesos = New System.Windows.Forms.RadioButton()
        Me.opcDesactivar = New System.Windows.Forms.RadioButton()
        Me.opcHabilitar = New System.Windows.Forms.RadioButton()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.btnAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.lvRegistradores = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NuevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmFechaHora = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAdministradores = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmProbarConexion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbBuscarPor = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtDato = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.panelDatos = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSerie = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.abmSBXPC = New AxSBXPCLib.AxSBXPC()
        Me.chkModoTarjeta = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.iiTiempoApertura = New DevComponents.Editors.IntegerInput()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grupoTipoAcceso = New System.Windows.Forms.GroupBox()
        Me.optMolinete = New System.Windows.Forms.RadioButton()
        Me.optPuerta = New System.Windows.Forms.RadioButton()
        Me.IntegerInput2 = New DevComponents.Editors.IntegerInput()
        Me.ComboBoxEx5 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboBoxEx6 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboBoxEx8 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.TextBoxX4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBoxX6 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBoxEx7 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkControlAsistencia = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkEsLector = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cbEstado = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbEstacion = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkActivo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.lblArchivo = New System.Windows.Forms.Label()
        Me.txtArchivo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbTipoComunicacion = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbModelo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtClave = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtTCP = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtIP = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtNumero = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDescripcion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtID = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbSerie = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbVelocidad = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.AccionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFechaHora = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAdministradores = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmConexion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelMasOperaciones.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelDatos.SuspendLayout()
        CType(Me.abmSBXPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTiempoApertura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupoTipoAcceso.SuspendLayout()
        CType(Me.IntegerInput2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        Me.Panel1.Location = New System.Drawing.Point(16, 542)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1333, 82)
        Me.Panel1.TabIndex = 0
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMasOperaciones, Me.ToolStripSeparator5, Me.ToolStripButton1, Me.btnFechaHora, Me.btnAdministradores, Me.btnConexion, Me.ToolStripSeparator6, Me.btnNuevo, Me.ToolStripSeparator1, Me.btnGrabar, Me.btnCancelar, Me.btnBorrar, Me.ToolStripSeparator7, Me.btnSalir})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1331, 82)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnMasOperaciones
        '
        Me.btnMasOperaciones.Image = My.Resources.Resources.configuracion1
        Me.btnMasOperaciones.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMasOperaciones.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnMasOperaciones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMasOperaciones.Name = "btnMasOperaciones"
        Me.btnMasOperaciones.Size = New System.Drawing.Size(68, 79)
        Me.btnMasOperaciones.Text = "Mas . . ."
        Me.btnMasOperaciones.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 82)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.reproceso1
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(115, 79)
        Me.ToolStripButton1.Text = "Sincronizar ATT"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.Visible = False
        '
        'btnFechaHora
        '
        Me.btnFechaHora.Image = My.Resources.Resources.horario21
        Me.btnFechaHora.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFechaHora.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFechaHora.Name = "btnFechaHora"
        Me.btnFechaHora.Size = New System.Drawing.Size(99, 79)
        Me.btnFechaHora.Text = "Fecha y Hora"
        Me.btnFechaHora.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnAdministradores
        '
        Me.btnAdministradores.Image = My.Resources.Resources.candado2
        Me.btnAdministradores.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAdministradores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdministradores.Name = "btnAdministradores"
        Me.btnAdministradores.Size = New System.Drawing.Size(105, 79)
        Me.btnAdministradores.Text = "Borrar Admin."
        Me.btnAdministradores.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnConexion
        '
        Me.btnConexion.Image = My.Resources.Resources.conexionP
        Me.btnConexion.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnConexion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnConexion.Name = "btnConexion"
        Me.btnConexion.Size = New System.Drawing.Size(121, 79)
        Me.btnConexion.Text = "Probar conexion"
        Me.btnConexion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 82)
        '
        'btnNuevo
        '
        Me.btnNuevo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNuevo.Image = My.Resources.Resources.nuevo1
        Me.btnNuevo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(104, 79)
        Me.btnNuevo.Text = "Nuevo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 82)
        '
        'btnGrabar
        '
        Me.btnGrabar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnGrabar.Image = My.Resources.Resources.grabar41
        Me.btnGrabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(115, 79)
        Me.btnGrabar.Text = "Grabar"
        '
        'btnCancelar
        '
        Me.btnCancelar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnCancelar.Image = My.Resources.Resources.cancelar2
        Me.btnCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 79)
        Me.btnCancelar.Text = "Cancelar"
        '
        'btnBorrar
        '
        Me.btnBorrar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBorrar.Image = My.Resources.Resources.borrar3
        Me.btnBorrar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBorrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(101, 79)
        Me.btnBorrar.Text = "Borrar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 82)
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
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.PanelMasOperaciones)
        Me.Panel2.Controls.Add(Me.lvRegistradores)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Location = New System.Drawing.Point(16, 33)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(779, 502)
        Me.Panel2.TabIndex = 1
        '
        'PanelMasOperaciones
        '
        Me.PanelMasOperaciones.BackColor = System.Drawing.SystemColors.Control
        Me.PanelMasOperaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMasOperaciones.Controls.Add(Me.GroupBox1)
        Me.PanelMasOperaciones.Controls.Add(Me.lblInfo)
        Me.PanelMasOperaciones.Controls.Add(Me.ToolStrip4)
        Me.PanelMasOperaciones.Controls.Add(Me.btnAceptar)
        Me.PanelMasOperaciones.Location = New System.Drawing.Point(429, 90)
        Me.PanelMasOperaciones.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelMasOperaciones.Name = "PanelMasOperaciones"
        Me.PanelMasOperaciones.Size = New System.Drawing.Size(317, 363)
        Me.PanelMasOperaciones.TabIndex = 5
        Me.PanelMasOperaciones.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbFichadas)
        Me.GroupBox1.Controls.Add(Me.optReiniciar)
        Me.GroupBox1.Controls.Add(Me.rbUsuarios)
        Me.GroupBox1.Controls.Add(Me.rbHuellas)
        Me.GroupBox1.Controls.Add(Me.opcActivar)
        Me.GroupBox1.Controls.Add(Me.opcAccesos)
        Me.GroupBox1.Controls.Add(Me.opcDesactivar)
        Me.GroupBox1.Controls.Add(Me.opcHabilitar)
        Me.GroupBox1.Location = New System.Drawing.Point(37, 44)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(243, 241)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'rbFichadas
        '
        Me.rbFichadas.AutoSize = True
        Me.rbFichadas.Location = New System.Drawing.Point(8, 181)
        Me.rbFichadas.Margin = New System.Windows.Forms.Padding(4)
        Me.rbFichadas.Name = "rbFichadas"
        Me.rbFichadas.Size = New System.Drawing.Size(187, 21)
        Me.rbFichadas.TabIndex = 16
        Me.rbFichadas.TabStop = True
        Me.rbFichadas.Text = "Borrar todas las fichadas"
        Me.rbFichadas.UseVisualStyleBackColor = True
        '
        'optReiniciar
        '
        Me.optReiniciar.AutoSize = True
        Me.optReiniciar.Location = New System.Drawing.Point(8, 208)
        Me.optReiniciar.Margin = New System.Windows.Forms.Padding(4)
        Me.optReiniciar.Name = "optReiniciar"
        Me.optReiniciar.Size = New System.Drawing.Size(231, 21)
        Me.optReiniciar.TabIndex = 15
        Me.optReiniciar.TabStop = True
        Me.optReiniciar.Text = "Reiniciar reloj (apaga/enciende)"
        Me.optReiniciar.UseVisualStyleBackColor = True
        '
        'rbUsuarios
        '
        Me.rbUsuarios.AutoSize = True
        Me.rbUsuarios.Location = New System.Drawing.Point(8, 154)
        Me.rbUsuarios.Margin = New System.Windows.Forms.Padding(4)
        Me.rbUsuarios.Name = "rbUsuarios"
        Me.rbUsuarios.Size = New System.Drawing.Size(193, 21)
        Me.rbUsuarios.TabIndex = 14
        Me.rbUsuarios.TabStop = True
        Me.rbUsuarios.Text = "Borrar todos las personas"
        Me.rbUsuarios.UseVisualStyleBackColor = True
        '
        'rbHuellas
        '
        Me.rbHuellas.AutoSize = True
        Me.rbHuellas.Location = New System.Drawing.Point(8, 127)
        Me.rbHuellas.Margin = New System.Windows.Forms.Padding(4)
        Me.rbHuellas.Name = "rbHuellas"
        Me.rbHuellas.Size = New System.Drawing.Size(181, 21)
        Me.rbHuellas.TabIndex = 13
        Me.rbHuellas.TabStop = True
        Me.rbHuellas.Text = "Borras todas las huellas"
        Me.rbHuellas.UseVisualStyleBackColor = True
        '
        'opcActivar
        '
        Me.opcActivar.AutoSize = True
        Me.opcActivar.Location = New System.Drawing.Point(8, 15)
        Me.opcActivar.Margin = New System.Windows.Forms.Padding(4)
        Me.opcActivar.Name = "opcActivar"
        Me.opcActivar.Size = New System.Drawing.Size(160, 21)
        Me.opcActivar.TabIndex = 9
        Me.opcActivar.TabStop = True
        Me.opcActivar.Text = "Activar registradores"
        Me.opcActivar.UseVisualStyleBackColor = True
        '
        'opcAccesos
        '
        Me.opcAccesos.AutoSize = True
        Me.opcAccesos.Location = New System.Drawing.Point(8, 100)
        Me.opcAccesos.Margin = New System.Windows.Forms.Padding(4)
        Me.opcAccesos.Name = "opcAccesos"
        Me.opcAccesos.Size = New System.Drawing.Size(147, 21)
        Me.opcAccesos.TabIndex = 12
        Me.opcAccesos.TabStop = True
        Me.opcAccesos.Text = "Estado por acceso"
        Me.opcAccesos.UseVisualStyleBackColor = True
        '
        'opcDesactivar
        '
        Me.opcDesactivar.AutoSize = True
        Me.opcDesactivar.Location = New System.Drawing.Point(8, 44)
        Me.opcDesactivar.Margin = New System.Windows.Forms.Padding(4)
        Me.opcDesactivar.Name = "opcDesactivar"
        Me.opcDesactivar.Size = New System.Drawing.Size(184, 21)
        Me.opcDesactivar.TabIndex = 10
        Me.opcDesactivar.TabStop = True
        Me.opcDesactivar.Text = "Desactivar registradores"
        Me.opcDesactivar.UseVisualStyleBackColor = True
        '
        'opcHabilitar
        '
        Me.opcHabilitar.AutoSize = True
        Me.opcHabilitar.Location = New System.Drawing.Point(8, 73)
        Me.opcHabilitar.Margin = New System.Windows.Forms.Padding(4)
        Me.opcHabilitar.Name = "opcHabilitar"
        Me.opcHabilitar.Size = New System.Drawing.Size(140, 21)
        Me.opcHabilitar.TabIndex = 11
        Me.opcHabilitar.TabStop = True
        Me.opcHabilitar.Text = "Estado Habilitado"
        Me.opcHabilitar.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(19, 358)
        Me.lblInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 0)
        Me.lblInfo.TabIndex = 8
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.ToolStripButton2})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(315, 32)
        Me.ToolStrip4.TabIndex = 4
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(239, 29)
        Me.ToolStripLabel3.Text = "Seleccione la operacion y acepte   "
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.cancelar
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(24, 29)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'btnAceptar
        '
        Me.btnAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnAceptar.Location = New System.Drawing.Point(91, 307)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(149, 39)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "Aceptar"
        '
        'lvRegistradores
        '
        '
        '
        '
        Me.lvRegistradores.Border.Class = "ListViewBorder"
        Me.lvRegistradores.CheckBoxes = True
        Me.lvRegistradores.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvRegistradores.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lvRegistradores.FullRowSelect = True
        Me.lvRegistradores.Location = New System.Drawing.Point(0, 34)
        Me.lvRegistradores.Margin = New System.Windows.Forms.Padding(4)
        Me.lvRegistradores.Name = "lvRegistradores"
        Me.lvRegistradores.Size = New System.Drawing.Size(779, 468)
        Me.lvRegistradores.TabIndex = 1
        Me.lvRegistradores.UseCompatibleStateImageBehavior = False
        Me.lvRegistradores.View = System.Windows.Forms.View.Details
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripMenuItem, Me.EditarToolStripMenuItem1, Me.BorrarToolStripMenuItem1, Me.cmNuevo, Me.cmBorrar, Me.cmEditar, Me.ToolStripMenuItem3, Me.cmGrabar, Me.cmCancelar, Me.ToolStripMenuItem4, Me.cmFechaHora, Me.cmAdministradores, Me.cmProbarConexion, Me.ToolStripSeparator8, Me.SalirToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(235, 314)
        '
        'NuevoToolStripMenuItem
        '
        Me.NuevoToolStripMenuItem.Image = My.Resources.Resources.sekeccionar_todos
        Me.NuevoToolStripMenuItem.Name = "NuevoToolStripMenuItem"
        Me.NuevoToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.NuevoToolStripMenuItem.Text = "Todos"
        '
        'EditarToolStripMenuItem1
        '
        Me.EditarToolStripMenuItem1.Image = My.Resources.Resources.seleccionar_ninguno
        Me.EditarToolStripMenuItem1.Name = "EditarToolStripMenuItem1"
        Me.EditarToolStripMenuItem1.Size = New System.Drawing.Size(234, 26)
        Me.EditarToolStripMenuItem1.Text = "Ninguno"
        '
        'BorrarToolStripMenuItem1
        '
        Me.BorrarToolStripMenuItem1.Name = "BorrarToolStripMenuItem1"
        Me.BorrarToolStripMenuItem1.Size = New System.Drawing.Size(231, 6)
        '
        'cmNuevo
        '
        Me.cmNuevo.Name = "cmNuevo"
        Me.cmNuevo.Size = New System.Drawing.Size(234, 26)
        Me.cmNuevo.Text = "Nuevo"
        '
        'cmBorrar
        '
        Me.cmBorrar.Name = "cmBorrar"
        Me.cmBorrar.Size = New System.Drawing.Size(234, 26)
        Me.cmBorrar.Text = "Borrar"
        '
        'cmEditar
        '
        Me.cmEditar.Name = "cmEditar"
        Me.cmEditar.Size = New System.Drawing.Size(234, 26)
        Me.cmEditar.Text = "Editar"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(231, 6)
        '
        'cmGrabar
        '
        Me.cmGrabar.Name = "cmGrabar"
        Me.cmGrabar.Size = New System.Drawing.Size(234, 26)
        Me.cmGrabar.Text = "Grabar"
        '
        'cmCancelar
        '
        Me.cmCancelar.Name = "cmCancelar"
        Me.cmCancelar.Size = New System.Drawing.Size(234, 26)
        Me.cmCancelar.Text = "Cancelar"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(231, 6)
        '
        'cmFechaHora
        '
        Me.cmFechaHora.Name = "cmFechaHora"
        Me.cmFechaHora.Size = New System.Drawing.Size(234, 26)
        Me.cmFechaHora.Text = "Actualizar fecha hora"
        '
        'cmAdministradores
        '
        Me.cmAdministradores.Name = "cmAdministradores"
        Me.cmAdministradores.Size = New System.Drawing.Size(234, 26)
        Me.cmAdministradores.Text = "Borrar administradores"
        '
        'cmProbarConexion
        '
        Me.cmProbarConexion.Name = "cmProbarConexion"
        Me.cmProbarConexion.Size = New System.Drawing.Size(234, 26)
        Me.cmProbarConexion.Text = "Probar Conexion"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(231, 6)
        '
        'SalirToolStripMenuItem1
        '
        Me.SalirToolStripMenuItem1.Name = "SalirToolStripMenuItem1"
        Me.SalirToolStripMenuItem1.Size = New System.Drawing.Size(234, 26)
        Me.SalirToolStripMenuItem1.Text = "Salir"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cbBuscarPor, Me.ToolStripLabel2, Me.txtDato, Me.ToolStripSeparator4, Me.btnBuscar, Me.ToolStripSeparator2, Me.ToolStripLabel4, Me.ToolStripLabel5, Me.ToolStripSeparator3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(779, 28)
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
        'cbBuscarPor
        '
        Me.cbBuscarPor.Name = "cbBuscarPor"
        Me.cbBuscarPor.Size = New System.Drawing.Size(160, 28)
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
        Me.txtDato.Name = "txtDato"
        Me.txtDato.Size = New System.Drawing.Size(132, 28)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 28)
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel4.Image = My.Resources.Resources.sekeccionar_todos
        Me.ToolStripLabel4.IsLink = True
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(49, 25)
        Me.ToolStripLabel4.Text = "Todos"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel5.Image = My.Resources.Resources.seleccionar_ninguno
        Me.ToolStripLabel5.IsLink = True
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(66, 25)
        Me.ToolStripLabel5.Text = "Ninguno"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 28)
        '
        'panelDatos
        '
        Me.panelDatos.BackColor = System.Drawing.SystemColors.Control
        Me.panelDatos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelDatos.Controls.Add(Me.Label14)
        Me.panelDatos.Controls.Add(Me.txtSerie)
        Me.panelDatos.Controls.Add(Me.Label30)
        Me.panelDatos.Controls.Add(Me.abmSBXPC)
        Me.panelDatos.Controls.Add(Me.chkModoTarjeta)
        Me.panelDatos.Controls.Add(Me.iiTiempoApertura)
        Me.panelDatos.Controls.Add(Me.Label13)
        Me.panelDatos.Controls.Add(Me.grupoTipoAcceso)
        Me.panelDatos.Controls.Add(Me.chkControlAsistencia)
        Me.panelDatos.Controls.Add(Me.chkEsLector)
        Me.panelDatos.Controls.Add(Me.cbEstado)
        Me.panelDatos.Controls.Add(Me.Label11)
        Me.panelDatos.Controls.Add(Me.cbEstacion)
        Me.panelDatos.Controls.Add(Me.Label12)
        Me.panelDatos.Controls.Add(Me.chkActivo)
        Me.panelDatos.Controls.Add(Me.ToolStrip3)
        Me.panelDatos.Controls.Add(Me.lblArchivo)
        Me.panelDatos.Controls.Add(Me.txtArchivo)
        Me.panelDatos.Controls.Add(Me.cbTipoComunicacion)
        Me.panelDatos.Controls.Add(Me.cbModelo)
        Me.panelDatos.Controls.Add(Me.txtClave)
        Me.panelDatos.Controls.Add(Me.txtTCP)
        Me.panelDatos.Controls.Add(Me.txtIP)
        Me.panelDatos.Controls.Add(Me.txtNumero)
        Me.panelDatos.Controls.Add(Me.txtDescripcion)
        Me.panelDatos.Controls.Add(Me.txtID)
        Me.panelDatos.Controls.Add(Me.Label10)
        Me.panelDatos.Controls.Add(Me.Label9)
        Me.panelDatos.Controls.Add(Me.Label8)
        Me.panelDatos.Controls.Add(Me.Label7)
        Me.panelDatos.Controls.Add(Me.Label6)
        Me.panelDatos.Controls.Add(Me.Label5)
        Me.panelDatos.Controls.Add(Me.Label4)
        Me.panelDatos.Controls.Add(Me.Label3)
        Me.panelDatos.Controls.Add(Me.Label2)
        Me.panelDatos.Controls.Add(Me.Label1)
        Me.panelDatos.Controls.Add(Me.cbSerie)
        Me.panelDatos.Controls.Add(Me.cbVelocidad)
        Me.panelDatos.Location = New System.Drawing.Point(803, 33)
        Me.panelDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.panelDatos.Name = "panelDatos"
        Me.panelDatos.Size = New System.Drawing.Size(546, 502)
        Me.panelDatos.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label14.Location = New System.Drawing.Point(444, 324)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 17)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "segundos"
        '
        'txtSerie
        '
        '
        '
        '
        Me.txtSerie.Border.Class = "TextBoxBorder"
        Me.txtSerie.Location = New System.Drawing.Point(189, 170)
        Me.txtSerie.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(155, 22)
        Me.txtSerie.TabIndex = 35
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label30.Location = New System.Drawing.Point(72, 175)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(95, 17)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "Numero Serie"
        '
        'abmSBXPC
        '
        Me.abmSBXPC.Enabled = True
        Me.abmSBXPC.Location = New System.Drawing.Point(30, 47)
        Me.abmSBXPC.Name = "abmSBXPC"
        Me.abmSBXPC.OcxState = CType(resources.GetObject("abmSBXPC.OcxState"), System.Windows.Forms.AxHost.State)
        Me.abmSBXPC.Size = New System.Drawing.Size(76, 33)
        Me.abmSBXPC.TabIndex = 33
        Me.abmSBXPC.Visible = False
        '
        'chkModoTarjeta
        '
        Me.chkModoTarjeta.AutoSize = True
        Me.chkModoTarjeta.Location = New System.Drawing.Point(371, 172)
        Me.chkModoTarjeta.Margin = New System.Windows.Forms.Padding(4)
        Me.chkModoTarjeta.Name = "chkModoTarjeta"
        Me.chkModoTarjeta.Size = New System.Drawing.Size(140, 17)
        Me.chkModoTarjeta.TabIndex = 17
        Me.chkModoTarjeta.Text = "Compatible 5 digitos"
        '
        'iiTiempoApertura
        '
        Me.iiTiempoApertura.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTiempoApertura.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTiempoApertura.Location = New System.Drawing.Point(385, 323)
        Me.iiTiempoApertura.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTiempoApertura.MaxValue = 99
        Me.iiTiempoApertura.MinValue = 1
        Me.iiTiempoApertura.Name = "iiTiempoApertura"
        Me.iiTiempoApertura.ShowUpDown = True
        Me.iiTiempoApertura.Size = New System.Drawing.Size(57, 22)
        Me.iiTiempoApertura.TabIndex = 19
        Me.iiTiempoApertura.Value = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label13.Location = New System.Drawing.Point(375, 300)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(133, 17)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Tiempo de apertura"
        '
        'grupoTipoAcceso
        '
        Me.grupoTipoAcceso.Controls.Add(Me.optMolinete)
        Me.grupoTipoAcceso.Controls.Add(Me.optPuerta)
        Me.grupoTipoAcceso.Controls.Add(Me.IntegerInput2)
        Me.grupoTipoAcceso.Controls.Add(Me.ComboBoxEx5)
        Me.grupoTipoAcceso.Controls.Add(Me.Label29)
        Me.grupoTipoAcceso.Controls.Add(Me.ComboBoxEx6)
        Me.grupoTipoAcceso.Controls.Add(Me.Label22)
        Me.grupoTipoAcceso.Controls.Add(Me.Label23)
        Me.grupoTipoAcceso.Controls.Add(Me.Label24)
        Me.grupoTipoAcceso.Controls.Add(Me.Label25)
        Me.grupoTipoAcceso.Controls.Add(Me.ComboBoxEx8)
        Me.grupoTipoAcceso.Controls.Add(Me.TextBoxX4)
        Me.grupoTipoAcceso.Controls.Add(Me.TextBoxX5)
        Me.grupoTipoAcceso.Controls.Add(Me.Label28)
        Me.grupoTipoAcceso.Controls.Add(Me.TextBoxX6)
        Me.grupoTipoAcceso.Controls.Add(Me.Label26)
        Me.grupoTipoAcceso.Controls.Add(Me.ComboBoxEx7)
        Me.grupoTipoAcceso.Controls.Add(Me.Label27)
        Me.grupoTipoAcceso.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grupoTipoAcceso.Location = New System.Drawing.Point(371, 204)
        Me.grupoTipoAcceso.Margin = New System.Windows.Forms.Padding(4)
        Me.grupoTipoAcceso.Name = "grupoTipoAcceso"
        Me.grupoTipoAcceso.Padding = New System.Windows.Forms.Padding(4)
        Me.grupoTipoAcceso.Size = New System.Drawing.Size(143, 85)
        Me.grupoTipoAcceso.TabIndex = 18
        Me.grupoTipoAcceso.TabStop = False
        Me.grupoTipoAcceso.Text = "Tipo Acceso"
        '
        'optMolinete
        '
        Me.optMolinete.AutoSize = True
        Me.optMolinete.Location = New System.Drawing.Point(23, 53)
        Me.optMolinete.Margin = New System.Windows.Forms.Padding(4)
        Me.optMolinete.Name = "optMolinete"
        Me.optMolinete.Size = New System.Drawing.Size(82, 21)
        Me.optMolinete.TabIndex = 1
        Me.optMolinete.TabStop = True
        Me.optMolinete.Text = "Molinete"
        Me.optMolinete.UseVisualStyleBackColor = True
        '
        'optPuerta
        '
        Me.optPuerta.AutoSize = True
        Me.optPuerta.Location = New System.Drawing.Point(23, 28)
        Me.optPuerta.Margin = New System.Windows.Forms.Padding(4)
        Me.optPuerta.Name = "optPuerta"
        Me.optPuerta.Size = New System.Drawing.Size(71, 21)
        Me.optPuerta.TabIndex = 0
        Me.optPuerta.TabStop = True
        Me.optPuerta.Text = "Puerta"
        Me.optPuerta.UseVisualStyleBackColor = True
        '
        'IntegerInput2
        '
        Me.IntegerInput2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.IntegerInput2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.IntegerInput2.Location = New System.Drawing.Point(36, 124)
        Me.IntegerInput2.Margin = New System.Windows.Forms.Padding(4)
        Me.IntegerInput2.MaxValue = 99
        Me.IntegerInput2.MinValue = 1
        Me.IntegerInput2.Name = "IntegerInput2"
        Me.IntegerInput2.ShowUpDown = True
        Me.IntegerInput2.Size = New System.Drawing.Size(57, 22)
        Me.IntegerInput2.TabIndex = 19
        Me.IntegerInput2.Value = 1
        '
        'ComboBoxEx5
        '
        Me.ComboBoxEx5.DisplayMember = "Text"
        Me.ComboBoxEx5.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx5.FormattingEnabled = True
        Me.ComboBoxEx5.ItemHeight = 14
        Me.ComboBoxEx5.Location = New System.Drawing.Point(-182, 93)
        Me.ComboBoxEx5.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxEx5.Name = "ComboBoxEx5"
        Me.ComboBoxEx5.Size = New System.Drawing.Size(153, 20)
        Me.ComboBoxEx5.TabIndex = 9
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label29.Location = New System.Drawing.Point(4, 101)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(133, 17)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "Tiempo de apertura"
        '
        'ComboBoxEx6
        '
        Me.ComboBoxEx6.DisplayMember = "Text"
        Me.ComboBoxEx6.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx6.FormattingEnabled = True
        Me.ComboBoxEx6.ItemHeight = 14
        Me.ComboBoxEx6.Location = New System.Drawing.Point(-182, 61)
        Me.ComboBoxEx6.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxEx6.Name = "ComboBoxEx6"
        Me.ComboBoxEx6.Size = New System.Drawing.Size(153, 20)
        Me.ComboBoxEx6.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label22.Location = New System.Drawing.Point(-278, 38)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(81, 17)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Puerto TCP"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label23.Location = New System.Drawing.Point(-282, 70)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(87, 17)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Puerto Serie"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label24.Location = New System.Drawing.Point(-300, 102)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(105, 17)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Velocidad serie"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label25.Location = New System.Drawing.Point(-240, 134)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(43, 17)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Clave"
        '
        'ComboBoxEx8
        '
        Me.ComboBoxEx8.DisplayMember = "Text"
        Me.ComboBoxEx8.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx8.FormattingEnabled = True
        Me.ComboBoxEx8.ItemHeight = 14
        Me.ComboBoxEx8.Location = New System.Drawing.Point(-182, 228)
        Me.ComboBoxEx8.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxEx8.Name = "ComboBoxEx8"
        Me.ComboBoxEx8.Size = New System.Drawing.Size(151, 20)
        Me.ComboBoxEx8.TabIndex = 13
        '
        'TextBoxX4
        '
        '
        '
        '
        Me.TextBoxX4.Border.Class = "TextBoxBorder"
        Me.TextBoxX4.Location = New System.Drawing.Point(-182, 29)
        Me.TextBoxX4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxX4.Name = "TextBoxX4"
        Me.TextBoxX4.Size = New System.Drawing.Size(155, 22)
        Me.TextBoxX4.TabIndex = 7
        '
        'TextBoxX5
        '
        '
        '
        '
        Me.TextBoxX5.Border.Class = "TextBoxBorder"
        Me.TextBoxX5.Location = New System.Drawing.Point(-182, 125)
        Me.TextBoxX5.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxX5.Name = "TextBoxX5"
        Me.TextBoxX5.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.TextBoxX5.Size = New System.Drawing.Size(155, 22)
        Me.TextBoxX5.TabIndex = 10
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label28.Location = New System.Drawing.Point(-256, 231)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 17)
        Me.Label28.TabIndex = 29
        Me.Label28.Text = "Estado"
        '
        'TextBoxX6
        '
        '
        '
        '
        Me.TextBoxX6.Border.Class = "TextBoxBorder"
        Me.TextBoxX6.Location = New System.Drawing.Point(-182, 157)
        Me.TextBoxX6.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxX6.Name = "TextBoxX6"
        Me.TextBoxX6.Size = New System.Drawing.Size(327, 22)
        Me.TextBoxX6.TabIndex = 11
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label26.Location = New System.Drawing.Point(-252, 166)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(55, 17)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "Archivo"
        '
        'ComboBoxEx7
        '
        Me.ComboBoxEx7.DisplayMember = "Text"
        Me.ComboBoxEx7.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx7.FormattingEnabled = True
        Me.ComboBoxEx7.ItemHeight = 14
        Me.ComboBoxEx7.Location = New System.Drawing.Point(-182, 191)
        Me.ComboBoxEx7.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxEx7.Name = "ComboBoxEx7"
        Me.ComboBoxEx7.Size = New System.Drawing.Size(151, 20)
        Me.ComboBoxEx7.TabIndex = 12
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label27.Location = New System.Drawing.Point(-267, 199)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(62, 17)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "Estación"
        '
        'chkControlAsistencia
        '
        Me.chkControlAsistencia.AutoSize = True
        Me.chkControlAsistencia.Location = New System.Drawing.Point(371, 143)
        Me.chkControlAsistencia.Margin = New System.Windows.Forms.Padding(4)
        Me.chkControlAsistencia.Name = "chkControlAsistencia"
        Me.chkControlAsistencia.Size = New System.Drawing.Size(126, 17)
        Me.chkControlAsistencia.TabIndex = 16
        Me.chkControlAsistencia.Text = "Control asistencia"
        '
        'chkEsLector
        '
        Me.chkEsLector.AutoSize = True
        Me.chkEsLector.Location = New System.Drawing.Point(371, 117)
        Me.chkEsLector.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEsLector.Name = "chkEsLector"
        Me.chkEsLector.Size = New System.Drawing.Size(73, 17)
        Me.chkEsLector.TabIndex = 15
        Me.chkEsLector.Text = "Es lector"
        '
        'cbEstado
        '
        Me.cbEstado.DisplayMember = "Text"
        Me.cbEstado.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbEstado.FormattingEnabled = True
        Me.cbEstado.ItemHeight = 14
        Me.cbEstado.Location = New System.Drawing.Point(189, 433)
        Me.cbEstado.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEstado.Name = "cbEstado"
        Me.cbEstado.Size = New System.Drawing.Size(151, 20)
        Me.cbEstado.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label11.Location = New System.Drawing.Point(115, 436)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 17)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Estado"
        '
        'cbEstacion
        '
        Me.cbEstacion.DisplayMember = "Text"
        Me.cbEstacion.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbEstacion.FormattingEnabled = True
        Me.cbEstacion.ItemHeight = 14
        Me.cbEstacion.Location = New System.Drawing.Point(189, 402)
        Me.cbEstacion.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEstacion.Name = "cbEstacion"
        Me.cbEstacion.Size = New System.Drawing.Size(151, 20)
        Me.cbEstacion.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label12.Location = New System.Drawing.Point(104, 410)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 17)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Estación"
        '
        'chkActivo
        '
        Me.chkActivo.AutoSize = True
        Me.chkActivo.Location = New System.Drawing.Point(371, 92)
        Me.chkActivo.Margin = New System.Windows.Forms.Padding(4)
        Me.chkActivo.Name = "chkActivo"
        Me.chkActivo.Size = New System.Drawing.Size(58, 17)
        Me.chkActivo.TabIndex = 14
        Me.chkActivo.Text = "Activo"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(544, 25)
        Me.ToolStrip3.TabIndex = 24
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripLabel6.Text = "Datos del registrdor"
        '
        'lblArchivo
        '
        Me.lblArchivo.AutoSize = True
        Me.lblArchivo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblArchivo.Location = New System.Drawing.Point(119, 378)
        Me.lblArchivo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblArchivo.Name = "lblArchivo"
        Me.lblArchivo.Size = New System.Drawing.Size(55, 17)
        Me.lblArchivo.TabIndex = 23
        Me.lblArchivo.Text = "Archivo"
        '
        'txtArchivo
        '
        '
        '
        '
        Me.txtArchivo.Border.Class = "TextBoxBorder"
        Me.txtArchivo.Location = New System.Drawing.Point(189, 372)
        Me.txtArchivo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtArchivo.Name = "txtArchivo"
        Me.txtArchivo.Size = New System.Drawing.Size(327, 22)
        Me.txtArchivo.TabIndex = 11
        '
        'cbTipoComunicacion
        '
        Me.cbTipoComunicacion.DisplayMember = "Text"
        Me.cbTipoComunicacion.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbTipoComunicacion.FormattingEnabled = True
        Me.cbTipoComunicacion.ItemHeight = 14
        Me.cbTipoComunicacion.Location = New System.Drawing.Point(189, 202)
        Me.cbTipoComunicacion.Margin = New System.Windows.Forms.Padding(4)
        Me.cbTipoComunicacion.Name = "cbTipoComunicacion"
        Me.cbTipoComunicacion.Size = New System.Drawing.Size(151, 20)
        Me.cbTipoComunicacion.TabIndex = 5
        '
        'cbModelo
        '
        Me.cbModelo.DisplayMember = "Text"
        Me.cbModelo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbModelo.FormattingEnabled = True
        Me.cbModelo.ItemHeight = 14
        Me.cbModelo.Location = New System.Drawing.Point(189, 142)
        Me.cbModelo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbModelo.Name = "cbModelo"
        Me.cbModelo.Size = New System.Drawing.Size(151, 20)
        Me.cbModelo.TabIndex = 4
        '
        'txtClave
        '
        '
        '
        '
        Me.txtClave.Border.Class = "TextBoxBorder"
        Me.txtClave.Location = New System.Drawing.Point(189, 343)
        Me.txtClave.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClave.Name = "txtClave"
        Me.txtClave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtClave.Size = New System.Drawing.Size(155, 22)
        Me.txtClave.TabIndex = 10
        '
        'txtTCP
        '
        '
        '
        '
        Me.txtTCP.Border.Class = "TextBoxBorder"
        Me.txtTCP.Location = New System.Drawing.Point(189, 257)
        Me.txtTCP.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTCP.Name = "txtTCP"
        Me.txtTCP.Size = New System.Drawing.Size(151, 22)
        Me.txtTCP.TabIndex = 7
        '
        'txtIP
        '
        '
        '
        '
        Me.txtIP.Border.Class = "TextBoxBorder"
        Me.txtIP.Location = New System.Drawing.Point(189, 229)
        Me.txtIP.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(155, 22)
        Me.txtIP.TabIndex = 6
        '
        'txtNumero
        '
        '
        '
        '
        Me.txtNumero.Border.Class = "TextBoxBorder"
        Me.txtNumero.Location = New System.Drawing.Point(189, 114)
        Me.txtNumero.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(155, 22)
        Me.txtNumero.TabIndex = 3
        '
        'txtDescripcion
        '
        '
        '
        '
        Me.txtDescripcion.Border.Class = "TextBoxBorder"
        Me.txtDescripcion.Location = New System.Drawing.Point(189, 86)
        Me.txtDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(155, 22)
        Me.txtDescripcion.TabIndex = 2
        '
        'txtID
        '
        '
        '
        '
        Me.txtID.Border.Class = "TextBoxBorder"
        Me.txtID.Enabled = False
        Me.txtID.Location = New System.Drawing.Point(189, 58)
        Me.txtID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(155, 22)
        Me.txtID.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label10.Location = New System.Drawing.Point(131, 349)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 17)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Clave"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label9.Location = New System.Drawing.Point(27, 208)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(146, 17)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Tipo de comunicacion"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label8.Location = New System.Drawing.Point(120, 151)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 17)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Modelo"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label7.Location = New System.Drawing.Point(71, 321)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 17)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Velocidad serie"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label6.Location = New System.Drawing.Point(89, 292)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 17)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Puerto Serie"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label5.Location = New System.Drawing.Point(93, 263)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Puerto TCP"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label4.Location = New System.Drawing.Point(89, 235)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Direccion IP"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label3.Location = New System.Drawing.Point(117, 123)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Numero"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(100, 94)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Desripcion"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(152, 66)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ID"
        '
        'cbSerie
        '
        Me.cbSerie.DisplayMember = "Text"
        Me.cbSerie.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbSerie.FormattingEnabled = True
        Me.cbSerie.ItemHeight = 14
        Me.cbSerie.Location = New System.Drawing.Point(189, 286)
        Me.cbSerie.Margin = New System.Windows.Forms.Padding(4)
        Me.cbSerie.Name = "cbSerie"
        Me.cbSerie.Size = New System.Drawing.Size(153, 20)
        Me.cbSerie.TabIndex = 8
        '
        'cbVelocidad
        '
        Me.cbVelocidad.DisplayMember = "Text"
        Me.cbVelocidad.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbVelocidad.FormattingEnabled = True
        Me.cbVelocidad.ItemHeight = 14
        Me.cbVelocidad.Location = New System.Drawing.Point(189, 315)
        Me.cbVelocidad.Margin = New System.Windows.Forms.Padding(4)
        Me.cbVelocidad.Name = "cbVelocidad"
        Me.cbVelocidad.Size = New System.Drawing.Size(153, 20)
        Me.cbVelocidad.TabIndex = 9
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccionesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1359, 28)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AccionesToolStripMenuItem
        '
        Me.AccionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmEditar, Me.tsmBorrar, Me.ToolStripMenuItem1, Me.tsmGrabar, Me.tsmCancelar, Me.ToolStripMenuItem2, Me.tsmFechaHora, Me.tsmAdministradores, Me.tsmConexion, Me.ToolStripMenuItem9, Me.SalirToolStripMenuItem})
        Me.AccionesToolStripMenuItem.ForeColor = System.Drawing.Color.MidnightBlue
        Me.AccionesToolStripMenuItem.Name = "AccionesToolStripMenuItem"
        Me.AccionesToolStripMenuItem.Size = New System.Drawing.Size(58, 24)
        Me.AccionesToolStripMenuItem.Text = "Menu"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Image = My.Resources.Resources.registrador
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmNuevo.Size = New System.Drawing.Size(238, 26)
        Me.tsmNuevo.Text = "&Nuevo"
        '
        'tsmEditar
        '
        Me.tsmEditar.Name = "tsmEditar"
        Me.tsmEditar.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmEditar.Size = New System.Drawing.Size(238, 26)
        Me.tsmEditar.Text = "&Editar"
        '
        'tsmBorrar
        '
        Me.tsmBorrar.Image = My.Resources.Resources.registradores_borrar
        Me.tsmBorrar.Name = "tsmBorrar"
        Me.tsmBorrar.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.tsmBorrar.Size = New System.Drawing.Size(238, 26)
        Me.tsmBorrar.Text = "&Borrar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(235, 6)
        '
        'tsmGrabar
        '
        Me.tsmGrabar.Name = "tsmGrabar"
        Me.tsmGrabar.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmGrabar.Size = New System.Drawing.Size(238, 26)
        Me.tsmGrabar.Text = "Grabar"
        '
        'tsmCancelar
        '
        Me.tsmCancelar.Name = "tsmCancelar"
        Me.tsmCancelar.Size = New System.Drawing.Size(238, 26)
        Me.tsmCancelar.Text = "Cancelar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(235, 6)
        '
        'tsmFechaHora
        '
        Me.tsmFechaHora.Name = "tsmFechaHora"
        Me.tsmFechaHora.Size = New System.Drawing.Size(238, 26)
        Me.tsmFechaHora.Text = "Actualizar Fecha yHora"
        '
        'tsmAdministradores
        '
        Me.tsmAdministradores.Name = "tsmAdministradores"
        Me.tsmAdministradores.Size = New System.Drawing.Size(238, 26)
        Me.tsmAdministradores.Text = "Borrar Administradores"
        '
        'tsmConexion
        '
        Me.tsmConexion.Name = "tsmConexion"
        Me.tsmConexion.Size = New System.Drawing.Size(238, 26)
        Me.tsmConexion.Text = "Probar Conexion"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(235, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(238, 26)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'frmRegistradores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(1359, 630)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panelDatos)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmRegistradores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gestion de registradores"
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelMasOperaciones.ResumeLayout(False)
        Me.PanelMasOperaciones.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelDatos.ResumeLayout(False)
        Me.panelDatos.PerformLayout()
        CType(Me.abmSBXPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTiempoApertura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grupoTipoAcceso.ResumeLayout(False)
        Me.grupoTipoAcceso.PerformLayout()
        CType(Me.IntegerInput2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
