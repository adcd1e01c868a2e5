Partial Class formPersonas
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formPersonas))
        Me.panelBusquedaPesona = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnListadoCSV = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnListado = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnActualizarVencimientos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnHuellas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnMasOperaciones = New System.Windows.Forms.ToolStripButton()
        Me.btnImportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.panelListaPersonas = New System.Windows.Forms.Panel()
        Me.chkBajas = New System.Windows.Forms.CheckBox()
        Me.chk500 = New System.Windows.Forms.CheckBox()
        Me.chkEmpleados = New System.Windows.Forms.CheckBox()
        Me.panelMasOperaciones = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtiInicioRotacionMO = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.dtiFechaAltaMO = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cbAg3MO = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblAg3MO = New System.Windows.Forms.Label()
        Me.cbAg2MO = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblAg2MO = New System.Windows.Forms.Label()
        Me.cbAg1MO = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblAg1MO = New System.Windows.Forms.Label()
        Me.cbCategoriaMO = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbHorarioMO = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkPyUMO = New System.Windows.Forms.CheckBox()
        Me.chkSIMO = New System.Windows.Forms.CheckBox()
        Me.optDesactivar = New System.Windows.Forms.RadioButton()
        Me.optActivar = New System.Windows.Forms.RadioButton()
        Me.chkExtrasMO = New System.Windows.Forms.CheckBox()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.btnMOAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.panelRelojes = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkBWViejos = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkCaras = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPenDrive = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btnBorrarHuellas = New DevComponents.DotNetBar.ButtonX()
        Me.lblNinguno = New DevComponents.DotNetBar.LabelX()
        Me.btnSubirHuellas = New DevComponents.DotNetBar.ButtonX()
        Me.lblTodos = New DevComponents.DotNetBar.LabelX()
        Me.lblLog = New DevComponents.DotNetBar.LabelX()
        Me.pgProgreso = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.chkTarjetas = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkInfoUsuario = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHuella = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.lvRegistradores = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.clmID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmDES = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MenuSeleccionar = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MarcarTodasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarcarNingunaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevaPersonaToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmNueva = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cbBuscarPor = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.txtBuscar = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.lvPersonas = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.panelEdicion = New System.Windows.Forms.Panel()
        Me.upSBXPC = New AxSBXPCLib.AxSBXPC()
        Me.txtVencimiento2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtVencimiento1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.panelAdicionales = New System.Windows.Forms.Panel()
        Me.txtCUIL = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtMail = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblMail = New System.Windows.Forms.Label()
        Me.dtiFechaNacimiento = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTelefono = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDireccion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.lblBorrarRostro = New DevComponents.DotNetBar.LabelX()
        Me.panelRelojesAsistencia = New System.Windows.Forms.Panel()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.lvRelojesAsistencia = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtClave = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblInfoFoto = New DevComponents.DotNetBar.LabelX()
        Me.btnWebCamCapturar = New DevComponents.DotNetBar.ButtonX()
        Me.btnWebCamDesactivar = New DevComponents.DotNetBar.ButtonX()
        Me.btnWebCamActivar = New DevComponents.DotNetBar.ButtonX()
        Me.txtHorasFijas = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblHorasFijas = New System.Windows.Forms.Label()
        Me.lblAdicionales = New DevComponents.DotNetBar.LabelX()
        Me.dtiVencimiento2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtiVencimiento1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.lblVencimiento2 = New System.Windows.Forms.Label()
        Me.lblVencimiento1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblEnrolar = New DevComponents.DotNetBar.LabelX()
        Me.lblLimpiarHuellas = New DevComponents.DotNetBar.LabelX()
        Me.cbTipoEnroll = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblAgrupacion1 = New System.Windows.Forms.Label()
        Me.cbHorario = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.dtiFechaBaja = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.lblHorario = New System.Windows.Forms.Label()
        Me.chkPrimeraUltima = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtiInicioRotacion = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtiFechaAlta = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.chkExtras = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtFechaAlta = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblRotacion = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTarjeta = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbCategoria = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbAgrupacion3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtIDEnroll = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.chkSabadoIngles = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.lblAgrupacion2 = New System.Windows.Forms.Label()
        Me.lblTipoPersona = New System.Windows.Forms.Label()
        Me.txtNombreCorto = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbTipoPersona = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblAgrupacion3 = New System.Windows.Forms.Label()
        Me.lblPerfilAcceso = New System.Windows.Forms.Label()
        Me.cbAgrupacion2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbPerfilesAccesos = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblHuellas = New DevComponents.DotNetBar.LabelX()
        Me.txtApellido = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsLblPanelDatos = New System.Windows.Forms.ToolStripLabel()
        Me.cbAgrupacion1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.pbCamara = New System.Windows.Forms.PictureBox()
        Me.txtLegajo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIDPersona = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MenuAcciones = New System.Windows.Forms.MenuStrip()
        Me.AccionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNueva = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelBusquedaPesona.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelListaPersonas.SuspendLayout()
        Me.panelMasOperaciones.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dtiInicioRotacionMO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtiFechaAltaMO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip7.SuspendLayout()
        Me.panelRelojes.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.MenuSeleccionar.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.panelEdicion.SuspendLayout()
        CType(Me.upSBXPC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAdicionales.SuspendLayout()
        CType(Me.dtiFechaNacimiento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.panelRelojesAsistencia.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        CType(Me.dtiVencimiento2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtiVencimiento1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtiFechaBaja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtiInicioRotacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtiFechaAlta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.pbCamara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuAcciones.SuspendLayout()
        Me.SuspendLayout()
        'panelBusquedaPesona
        Me.panelBusquedaPesona.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelBusquedaPesona.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.panelBusquedaPesona, "panelBusquedaPesona")
        Me.panelBusquedaPesona.Name = "panelBusquedaPesona"
        'ToolStrip1
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnListadoCSV, Me.ToolStripSeparator14, Me.btnListado, Me.ToolStripSeparator13, Me.btnActualizarVencimientos, Me.ToolStripSeparator11, Me.btnHuellas, Me.ToolStripSeparator12, Me.btnMasOperaciones, Me.btnImportar, Me.ToolStripSeparator10, Me.ToolStripSeparator1, Me.btnNuevo, Me.ToolStripSeparator2, Me.btnGrabar, Me.ToolStripSeparator3, Me.btnCancelar, Me.btnBorrar, Me.ToolStripSeparator9, Me.ToolStripSeparator4, Me.ToolStripButton1})
        Me.ToolStrip1.Name = "ToolStrip1"
        'btnListadoCSV
        Me.btnListadoCSV.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnListadoCSV.Image = My.Resources.Resources.logoExcel4
        resources.ApplyResources(Me.btnListadoCSV, "btnListadoCSV")
        Me.btnListadoCSV.Name = "btnListadoCSV"
        'ToolStripSeparator14
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        'btnListado
        Me.btnListado.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnListado.Image = My.Resources.Resources.logoExcel4
        resources.ApplyResources(Me.btnListado, "btnListado")
        Me.btnListado.Name = "btnListado"
        'ToolStripSeparator13
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        'btnActualizarVencimientos
        Me.btnActualizarVencimientos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnActualizarVencimientos.Image = My.Resources.Resources.reporte3
        resources.ApplyResources(Me.btnActualizarVencimientos, "btnActualizarVencimientos")
        Me.btnActualizarVencimientos.Name = "btnActualizarVencimientos"
        'ToolStripSeparator11
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        'btnHuellas
        Me.btnHuellas.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnHuellas.Image = My.Resources.Resources.huella1
        resources.ApplyResources(Me.btnHuellas, "btnHuellas")
        Me.btnHuellas.Name = "btnHuellas"
        'ToolStripSeparator12
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        'btnMasOperaciones
        Me.btnMasOperaciones.ForeColor = System.Drawing.Color.Navy
        Me.btnMasOperaciones.Image = My.Resources.Resources.configuracion1
        resources.ApplyResources(Me.btnMasOperaciones, "btnMasOperaciones")
        Me.btnMasOperaciones.Name = "btnMasOperaciones"
        'btnImportar
        Me.btnImportar.ForeColor = System.Drawing.Color.Navy
        Me.btnImportar.Image = My.Resources.Resources.importar1
        resources.ApplyResources(Me.btnImportar, "btnImportar")
        Me.btnImportar.Name = "btnImportar"
        'ToolStripSeparator10
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        'btnNuevo
        Me.btnNuevo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNuevo.Image = My.Resources.Resources.nuevo1
        resources.ApplyResources(Me.btnNuevo, "btnNuevo")
        Me.btnNuevo.Name = "btnNuevo"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        'btnGrabar
        Me.btnGrabar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnGrabar.Image = My.Resources.Resources.grabar41
        resources.ApplyResources(Me.btnGrabar, "btnGrabar")
        Me.btnGrabar.Name = "btnGrabar"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        'btnCancelar
        Me.btnCancelar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnCancelar.Image = My.Resources.Resources.cancelar2
        resources.ApplyResources(Me.btnCancelar, "btnCancelar")
        Me.btnCancelar.Name = "btnCancelar"
        'btnBorrar
        Me.btnBorrar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBorrar.Image = My.Resources.Resources.borrar3
        resources.ApplyResources(Me.btnBorrar, "btnBorrar")
        Me.btnBorrar.Name = "btnBorrar"
        'ToolStripSeparator9
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        'ToolStripButton1
        Me.ToolStripButton1.Image = My.Resources.Resources.salir11
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        'panelListaPersonas
        Me.panelListaPersonas.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.panelListaPersonas.Controls.Add(Me.chkBajas)
        Me.panelListaPersonas.Controls.Add(Me.chk500)
        Me.panelListaPersonas.Controls.Add(Me.chkEmpleados)
        Me.panelListaPersonas.Controls.Add(Me.panelMasOperaciones)
        Me.panelListaPersonas.Controls.Add(Me.panelRelojes)
        Me.panelListaPersonas.Controls.Add(Me.ToolStrip2)
        Me.panelListaPersonas.Controls.Add(Me.lvPersonas)
        resources.ApplyResources(Me.panelListaPersonas, "panelListaPersonas")
        Me.panelListaPersonas.Name = "panelListaPersonas"
        'chkBajas
        resources.ApplyResources(Me.chkBajas, "chkBajas")
        Me.chkBajas.Checked = True
        Me.chkBajas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBajas.ForeColor = System.Drawing.Color.DarkBlue
        Me.chkBajas.Name = "chkBajas"
        Me.chkBajas.UseVisualStyleBackColor = True
        'chk500
        resources.ApplyResources(Me.chk500, "chk500")
        Me.chk500.Checked = True
        Me.chk500.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk500.ForeColor = System.Drawing.Color.DarkBlue
        Me.chk500.Name = "chk500"
        Me.chk500.UseVisualStyleBackColor = True
        'chkEmpleados
        resources.ApplyResources(Me.chkEmpleados, "chkEmpleados")
        Me.chkEmpleados.Checked = True
        Me.chkEmpleados.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEmpleados.ForeColor = System.Drawing.Color.DarkBlue
        Me.chkEmpleados.Name = "chkEmpleados"
        Me.chkEmpleados.UseVisualStyleBackColor = True
        'panelMasOperaciones
        Me.panelMasOperaciones.BackColor = System.Drawing.SystemColors.Control
        Me.panelMasOperaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelMasOperaciones.Controls.Add(Me.GroupBox2)
        Me.panelMasOperaciones.Controls.Add(Me.GroupBox1)
        Me.panelMasOperaciones.Controls.Add(Me.LabelX8)
        Me.panelMasOperaciones.Controls.Add(Me.ToolStrip7)
        Me.panelMasOperaciones.Controls.Add(Me.btnMOAceptar)
        resources.ApplyResources(Me.panelMasOperaciones, "panelMasOperaciones")
        Me.panelMasOperaciones.Name = "panelMasOperaciones"
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.dtiInicioRotacionMO)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.dtiFechaAltaMO)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.cbAg3MO)
        Me.GroupBox2.Controls.Add(Me.lblAg3MO)
        Me.GroupBox2.Controls.Add(Me.cbAg2MO)
        Me.GroupBox2.Controls.Add(Me.lblAg2MO)
        Me.GroupBox2.Controls.Add(Me.cbAg1MO)
        Me.GroupBox2.Controls.Add(Me.lblAg1MO)
        Me.GroupBox2.Controls.Add(Me.cbCategoriaMO)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.cbHorarioMO)
        Me.GroupBox2.Controls.Add(Me.Label14)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        'dtiInicioRotacionMO
        Me.dtiInicioRotacionMO.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiInicioRotacionMO.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiInicioRotacionMO.ButtonDropDown.Visible = True
        resources.ApplyResources(Me.dtiInicioRotacionMO, "dtiInicioRotacionMO")
        Me.dtiInicioRotacionMO.MonthCalendar.AnnuallyMarkedDates = CType(resources.GetObject("dtiInicioRotacionMO.MonthCalendar.AnnuallyMarkedDates"), System.DateTime())
        Me.dtiInicioRotacionMO.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtiInicioRotacionMO.MonthCalendar.ClearButtonVisible = True
        Me.dtiInicioRotacionMO.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiInicioRotacionMO.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiInicioRotacionMO.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiInicioRotacionMO.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiInicioRotacionMO.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiInicioRotacionMO.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiInicioRotacionMO.MonthCalendar.DisplayMonth = New Date(2010, 7, 1, 0, 0, 0, 0)
        Me.dtiInicioRotacionMO.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dtiInicioRotacionMO.MonthCalendar.MarkedDates = CType(resources.GetObject("dtiInicioRotacionMO.MonthCalendar.MarkedDates"), System.DateTime())
        Me.dtiInicioRotacionMO.MonthCalendar.MonthlyMarkedDates = CType(resources.GetObject("dtiInicioRotacionMO.MonthCalendar.MonthlyMarkedDates"), System.DateTime())
        Me.dtiInicioRotacionMO.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiInicioRotacionMO.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiInicioRotacionMO.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiInicioRotacionMO.MonthCalendar.TodayButtonVisible = True
        Me.dtiInicioRotacionMO.MonthCalendar.WeeklyMarkedDays = CType(resources.GetObject("dtiInicioRotacionMO.MonthCalendar.WeeklyMarkedDays"), System.DayOfWeek())
        Me.dtiInicioRotacionMO.Name = "dtiInicioRotacionMO"
        'Label19
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        'dtiFechaAltaMO
        Me.dtiFechaAltaMO.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiFechaAltaMO.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiFechaAltaMO.ButtonDropDown.Visible = True
        resources.ApplyResources(Me.dtiFechaAltaMO, "dtiFechaAltaMO")
        Me.dtiFechaAltaMO.MonthCalendar.AnnuallyMarkedDates = CType(resources.GetObject("dtiFechaAltaMO.MonthCalendar.AnnuallyMarkedDates"), System.DateTime())
        Me.dtiFechaAltaMO.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtiFechaAltaMO.MonthCalendar.ClearButtonVisible = True
        Me.dtiFechaAltaMO.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiFechaAltaMO.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiFechaAltaMO.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiFechaAltaMO.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiFechaAltaMO.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiFechaAltaMO.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiFechaAltaMO.MonthCalendar.DisplayMonth = New Date(2010, 7, 1, 0, 0, 0, 0)
        Me.dtiFechaAltaMO.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dtiFechaAltaMO.MonthCalendar.MarkedDates = CType(resources.GetObject("dtiFechaAltaMO.MonthCalendar.MarkedDates"), System.DateTime())
        Me.dtiFechaAltaMO.MonthCalendar.MonthlyMarkedDates = CType(resources.GetObject("dtiFechaAltaMO.MonthCalendar.MonthlyMarkedDates"), System.DateTime())
        Me.dtiFechaAltaMO.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiFechaAltaMO.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiFechaAltaMO.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiFechaAltaMO.MonthCalendar.TodayButtonVisible = True
        Me.dtiFechaAltaMO.MonthCalendar.WeeklyMarkedDays = CType(resources.GetObject("dtiFechaAltaMO.MonthCalendar.WeeklyMarkedDays"), System.DayOfWeek())
        Me.dtiFechaAltaMO.Name = "dtiFechaAltaMO"
        'Label18
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        'cbAg3MO
        Me.cbAg3MO.DisplayMember = "Text"
        Me.cbAg3MO.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAg3MO.DropDownWidth = 250
        Me.cbAg3MO.FormattingEnabled = True
        resources.ApplyResources(Me.cbAg3MO, "cbAg3MO")
        Me.cbAg3MO.Name = "cbAg3MO"
        'lblAg3MO
        resources.ApplyResources(Me.lblAg3MO, "lblAg3MO")
        Me.lblAg3MO.Name = "lblAg3MO"
        'cbAg2MO
        Me.cbAg2MO.DisplayMember = "Text"
        Me.cbAg2MO.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAg2MO.DropDownWidth = 250
        Me.cbAg2MO.FormattingEnabled = True
        resources.ApplyResources(Me.cbAg2MO, "cbAg2MO")
        Me.cbAg2MO.Name = "cbAg2MO"
        'lblAg2MO
        resources.ApplyResources(Me.lblAg2MO, "lblAg2MO")
        Me.lblAg2MO.Name = "lblAg2MO"
        'cbAg1MO
        Me.cbAg1MO.DisplayMember = "Text"
        Me.cbAg1MO.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAg1MO.DropDownWidth = 300
        Me.cbAg1MO.FormattingEnabled = True
        resources.ApplyResources(Me.cbAg1MO, "cbAg1MO")
        Me.cbAg1MO.Name = "cbAg1MO"
        'lblAg1MO
        resources.ApplyResources(Me.lblAg1MO, "lblAg1MO")
        Me.lblAg1MO.Name = "lblAg1MO"
        'cbCategoriaMO
        Me.cbCategoriaMO.DisplayMember = "Text"
        Me.cbCategoriaMO.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbCategoriaMO.DropDownWidth = 250
        Me.cbCategoriaMO.FormattingEnabled = True
        resources.ApplyResources(Me.cbCategoriaMO, "cbCategoriaMO")
        Me.cbCategoriaMO.Name = "cbCategoriaMO"
        'Label16
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        'cbHorarioMO
        Me.cbHorarioMO.DisplayMember = "Text"
        Me.cbHorarioMO.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbHorarioMO.DropDownWidth = 250
        Me.cbHorarioMO.FormattingEnabled = True
        resources.ApplyResources(Me.cbHorarioMO, "cbHorarioMO")
        Me.cbHorarioMO.Name = "cbHorarioMO"
        'Label14
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.chkPyUMO)
        Me.GroupBox1.Controls.Add(Me.chkSIMO)
        Me.GroupBox1.Controls.Add(Me.optDesactivar)
        Me.GroupBox1.Controls.Add(Me.optActivar)
        Me.GroupBox1.Controls.Add(Me.chkExtrasMO)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        'chkPyUMO
        resources.ApplyResources(Me.chkPyUMO, "chkPyUMO")
        Me.chkPyUMO.Name = "chkPyUMO"
        Me.chkPyUMO.UseVisualStyleBackColor = True
        'chkSIMO
        resources.ApplyResources(Me.chkSIMO, "chkSIMO")
        Me.chkSIMO.Name = "chkSIMO"
        Me.chkSIMO.UseVisualStyleBackColor = True
        'optDesactivar
        resources.ApplyResources(Me.optDesactivar, "optDesactivar")
        Me.optDesactivar.Name = "optDesactivar"
        Me.optDesactivar.UseVisualStyleBackColor = True
        'optActivar
        resources.ApplyResources(Me.optActivar, "optActivar")
        Me.optActivar.Checked = True
        Me.optActivar.Name = "optActivar"
        Me.optActivar.TabStop = True
        Me.optActivar.UseVisualStyleBackColor = True
        'chkExtrasMO
        resources.ApplyResources(Me.chkExtrasMO, "chkExtrasMO")
        Me.chkExtrasMO.Name = "chkExtrasMO"
        Me.chkExtrasMO.UseVisualStyleBackColor = True
        'LabelX8
        resources.ApplyResources(Me.LabelX8, "LabelX8")
        Me.LabelX8.Name = "LabelX8"
        'ToolStrip7
        resources.ApplyResources(Me.ToolStrip7, "ToolStrip7")
        Me.ToolStrip7.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip7.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel8, Me.ToolStripButton6})
        Me.ToolStrip7.Name = "ToolStrip7"
        'ToolStripLabel8
        Me.ToolStripLabel8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        resources.ApplyResources(Me.ToolStripLabel8, "ToolStripLabel8")
        'ToolStripButton6
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = My.Resources.Resources.cancelar
        resources.ApplyResources(Me.ToolStripButton6, "ToolStripButton6")
        Me.ToolStripButton6.Name = "ToolStripButton6"
        'btnMOAceptar
        Me.btnMOAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnMOAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btnMOAceptar, "btnMOAceptar")
        Me.btnMOAceptar.Name = "btnMOAceptar"
        'panelRelojes
        Me.panelRelojes.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.panelRelojes.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.panelRelojes, "panelRelojes")
        Me.panelRelojes.Name = "panelRelojes"
        'Panel1
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.chkBWViejos)
        Me.Panel1.Controls.Add(Me.chkCaras)
        Me.Panel1.Controls.Add(Me.chkPenDrive)
        Me.Panel1.Controls.Add(Me.btnBorrarHuellas)
        Me.Panel1.Controls.Add(Me.lblNinguno)
        Me.Panel1.Controls.Add(Me.btnSubirHuellas)
        Me.Panel1.Controls.Add(Me.lblTodos)
        Me.Panel1.Controls.Add(Me.lblLog)
        Me.Panel1.Controls.Add(Me.pgProgreso)
        Me.Panel1.Controls.Add(Me.lblInfo)
        Me.Panel1.Controls.Add(Me.chkTarjetas)
        Me.Panel1.Controls.Add(Me.chkInfoUsuario)
        Me.Panel1.Controls.Add(Me.chkHuella)
        Me.Panel1.Controls.Add(Me.ToolStrip4)
        Me.Panel1.Controls.Add(Me.lvRegistradores)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        'chkBWViejos
        resources.ApplyResources(Me.chkBWViejos, "chkBWViejos")
        Me.chkBWViejos.Name = "chkBWViejos"
        Me.chkBWViejos.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'chkCaras
        resources.ApplyResources(Me.chkCaras, "chkCaras")
        Me.chkCaras.Checked = True
        Me.chkCaras.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCaras.CheckValue = "Y"
        Me.chkCaras.Name = "chkCaras"
        Me.chkCaras.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'chkPenDrive
        resources.ApplyResources(Me.chkPenDrive, "chkPenDrive")
        Me.chkPenDrive.Name = "chkPenDrive"
        Me.chkPenDrive.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'btnBorrarHuellas
        Me.btnBorrarHuellas.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBorrarHuellas.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btnBorrarHuellas, "btnBorrarHuellas")
        Me.btnBorrarHuellas.Name = "btnBorrarHuellas"
        'lblNinguno
        resources.ApplyResources(Me.lblNinguno, "lblNinguno")
        Me.lblNinguno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNinguno.ForeColor = System.Drawing.Color.Blue
        Me.lblNinguno.Name = "lblNinguno"
        'btnSubirHuellas
        Me.btnSubirHuellas.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSubirHuellas.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btnSubirHuellas, "btnSubirHuellas")
        Me.btnSubirHuellas.Name = "btnSubirHuellas"
        'lblTodos
        resources.ApplyResources(Me.lblTodos, "lblTodos")
        Me.lblTodos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTodos.ForeColor = System.Drawing.Color.Blue
        Me.lblTodos.Name = "lblTodos"
        'lblLog
        resources.ApplyResources(Me.lblLog, "lblLog")
        Me.lblLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLog.ForeColor = System.Drawing.Color.Blue
        Me.lblLog.Name = "lblLog"
        'pgProgreso
        resources.ApplyResources(Me.pgProgreso, "pgProgreso")
        Me.pgProgreso.Name = "pgProgreso"
        'lblInfo
        resources.ApplyResources(Me.lblInfo, "lblInfo")
        Me.lblInfo.Name = "lblInfo"
        'chkTarjetas
        resources.ApplyResources(Me.chkTarjetas, "chkTarjetas")
        Me.chkTarjetas.Name = "chkTarjetas"
        Me.chkTarjetas.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'chkInfoUsuario
        resources.ApplyResources(Me.chkInfoUsuario, "chkInfoUsuario")
        Me.chkInfoUsuario.Checked = True
        Me.chkInfoUsuario.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInfoUsuario.CheckValue = "Y"
        Me.chkInfoUsuario.Name = "chkInfoUsuario"
        Me.chkInfoUsuario.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'chkHuella
        resources.ApplyResources(Me.chkHuella, "chkHuella")
        Me.chkHuella.Name = "chkHuella"
        Me.chkHuella.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'ToolStrip4
        resources.ApplyResources(Me.ToolStrip4, "ToolStrip4")
        Me.ToolStrip4.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripButton2})
        Me.ToolStrip4.Name = "ToolStrip4"
        'ToolStripLabel1
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        'ToolStripButton2
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.cancelar
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.Name = "ToolStripButton2"
        'lvRegistradores
        Me.lvRegistradores.AllowColumnReorder = True
        Me.lvRegistradores.Border.Class = "ListViewBorder"
        Me.lvRegistradores.CheckBoxes = True
        Me.lvRegistradores.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmID, Me.clmDES})
        Me.lvRegistradores.ContextMenuStrip = Me.MenuSeleccionar
        Me.lvRegistradores.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lvRegistradores.FullRowSelect = True
        resources.ApplyResources(Me.lvRegistradores, "lvRegistradores")
        Me.lvRegistradores.Name = "lvRegistradores"
        Me.lvRegistradores.UseCompatibleStateImageBehavior = False
        Me.lvRegistradores.View = System.Windows.Forms.View.Details
        'clmID
        resources.ApplyResources(Me.clmID, "clmID")
        'clmDES
        resources.ApplyResources(Me.clmDES, "clmDES")
        'MenuSeleccionar
        Me.MenuSeleccionar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuSeleccionar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MarcarTodasToolStripMenuItem, Me.MarcarNingunaToolStripMenuItem, Me.NuevaPersonaToolStripMenuItem1, Me.cmNueva, Me.cmEditar, Me.cmBorrar, Me.ToolStripMenuItem2, Me.cmGrabar, Me.cmCancelar, Me.ToolStripMenuItem4, Me.SalirToolStripMenuItem1})
        Me.MenuSeleccionar.Name = "MenuSeleccionar"
        resources.ApplyResources(Me.MenuSeleccionar, "MenuSeleccionar")
        'MarcarTodasToolStripMenuItem
        Me.MarcarTodasToolStripMenuItem.Name = "MarcarTodasToolStripMenuItem"
        resources.ApplyResources(Me.MarcarTodasToolStripMenuItem, "MarcarTodasToolStripMenuItem")
        'MarcarNingunaToolStripMenuItem
        Me.MarcarNingunaToolStripMenuItem.Name = "MarcarNingunaToolStripMenuItem"
        resources.ApplyResources(Me.MarcarNingunaToolStripMenuItem, "MarcarNingunaToolStripMenuItem")
        'NuevaPersonaToolStripMenuItem1
        Me.NuevaPersonaToolStripMenuItem1.Name = "NuevaPersonaToolStripMenuItem1"
        resources.ApplyResources(Me.NuevaPersonaToolStripMenuItem1, "NuevaPersonaToolStripMenuItem1")
        'cmNueva
        Me.cmNueva.Name = "cmNueva"
        resources.ApplyResources(Me.cmNueva, "cmNueva")
        'cmEditar
        Me.cmEditar.Name = "cmEditar"
        resources.ApplyResources(Me.cmEditar, "cmEditar")
        'cmBorrar
        Me.cmBorrar.Name = "cmBorrar"
        resources.ApplyResources(Me.cmBorrar, "cmBorrar")
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        'cmGrabar
        Me.cmGrabar.Name = "cmGrabar"
        resources.ApplyResources(Me.cmGrabar, "cmGrabar")
        'cmCancelar
        Me.cmCancelar.Name = "cmCancelar"
        resources.ApplyResources(Me.cmCancelar, "cmCancelar")
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        'SalirToolStripMenuItem1
        Me.SalirToolStripMenuItem1.Name = "SalirToolStripMenuItem1"
        resources.ApplyResources(Me.SalirToolStripMenuItem1, "SalirToolStripMenuItem1")
        'ToolStrip2
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cbBuscarPor, Me.ToolStripSeparator7, Me.ToolStripLabel3, Me.txtBuscar, Me.ToolStripSeparator6, Me.btnBuscar, Me.ToolStripSeparator8, Me.ToolStripLabel4, Me.ToolStripLabel5, Me.ToolStripSeparator5})
        Me.ToolStrip2.Name = "ToolStrip2"
        'ToolStripLabel2
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        'cbBuscarPor
        resources.ApplyResources(Me.cbBuscarPor, "cbBuscarPor")
        Me.cbBuscarPor.Name = "cbBuscarPor"
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        'ToolStripLabel3
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        'txtBuscar
        resources.ApplyResources(Me.txtBuscar, "txtBuscar")
        Me.txtBuscar.Name = "txtBuscar"
        'ToolStripSeparator6
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        'btnBuscar
        resources.ApplyResources(Me.btnBuscar, "btnBuscar")
        Me.btnBuscar.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btnBuscar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBuscar.Name = "btnBuscar"
        'ToolStripSeparator8
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        'ToolStripLabel4
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel4.IsLink = True
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        'ToolStripLabel5
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        Me.ToolStripLabel5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel5.IsLink = True
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        'ToolStripSeparator5
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        'lvPersonas
        Me.lvPersonas.Border.Class = "ListViewBorder"
        Me.lvPersonas.CheckBoxes = True
        Me.lvPersonas.ContextMenuStrip = Me.MenuSeleccionar
        Me.lvPersonas.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lvPersonas.FullRowSelect = True
        resources.ApplyResources(Me.lvPersonas, "lvPersonas")
        Me.lvPersonas.Name = "lvPersonas"
        Me.lvPersonas.UseCompatibleStateImageBehavior = False
        Me.lvPersonas.View = System.Windows.Forms.View.Details
        'panelEdicion
        Me.panelEdicion.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelEdicion.Controls.Add(Me.upSBXPC)
        Me.panelEdicion.Controls.Add(Me.txtVencimiento2)
        Me.panelEdicion.Controls.Add(Me.txtVencimiento1)
        Me.panelEdicion.Controls.Add(Me.panelAdicionales)
        Me.panelEdicion.Controls.Add(Me.lblBorrarRostro)
        Me.panelEdicion.Controls.Add(Me.panelRelojesAsistencia)
        Me.panelEdicion.Controls.Add(Me.LabelX1)
        Me.panelEdicion.Controls.Add(Me.txtClave)
        Me.panelEdicion.Controls.Add(Me.Label15)
        Me.panelEdicion.Controls.Add(Me.lblInfoFoto)
        Me.panelEdicion.Controls.Add(Me.btnWebCamCapturar)
        Me.panelEdicion.Controls.Add(Me.btnWebCamDesactivar)
        Me.panelEdicion.Controls.Add(Me.btnWebCamActivar)
        Me.panelEdicion.Controls.Add(Me.txtHorasFijas)
        Me.panelEdicion.Controls.Add(Me.lblHorasFijas)
        Me.panelEdicion.Controls.Add(Me.lblAdicionales)
        Me.panelEdicion.Controls.Add(Me.dtiVencimiento2)
        Me.panelEdicion.Controls.Add(Me.dtiVencimiento1)
        Me.panelEdicion.Controls.Add(Me.lblVencimiento2)
        Me.panelEdicion.Controls.Add(Me.lblVencimiento1)
        Me.panelEdicion.Controls.Add(Me.Label8)
        Me.panelEdicion.Controls.Add(Me.lblEnrolar)
        Me.panelEdicion.Controls.Add(Me.lblLimpiarHuellas)
        Me.panelEdicion.Controls.Add(Me.cbTipoEnroll)
        Me.panelEdicion.Controls.Add(Me.lblAgrupacion1)
        Me.panelEdicion.Controls.Add(Me.cbHorario)
        Me.panelEdicion.Controls.Add(Me.dtiFechaBaja)
        Me.panelEdicion.Controls.Add(Me.lblHorario)
        Me.panelEdicion.Controls.Add(Me.chkPrimeraUltima)
        Me.panelEdicion.Controls.Add(Me.Label12)
        Me.panelEdicion.Controls.Add(Me.dtiInicioRotacion)
        Me.panelEdicion.Controls.Add(Me.dtiFechaAlta)
        Me.panelEdicion.Controls.Add(Me.chkExtras)
        Me.panelEdicion.Controls.Add(Me.txtFechaAlta)
        Me.panelEdicion.Controls.Add(Me.lblRotacion)
        Me.panelEdicion.Controls.Add(Me.Label9)
        Me.panelEdicion.Controls.Add(Me.txtTarjeta)
        Me.panelEdicion.Controls.Add(Me.cbCategoria)
        Me.panelEdicion.Controls.Add(Me.cbAgrupacion3)
        Me.panelEdicion.Controls.Add(Me.txtIDEnroll)
        Me.panelEdicion.Controls.Add(Me.chkSabadoIngles)
        Me.panelEdicion.Controls.Add(Me.lblCategoria)
        Me.panelEdicion.Controls.Add(Me.lblAgrupacion2)
        Me.panelEdicion.Controls.Add(Me.lblTipoPersona)
        Me.panelEdicion.Controls.Add(Me.txtNombreCorto)
        Me.panelEdicion.Controls.Add(Me.cbTipoPersona)
        Me.panelEdicion.Controls.Add(Me.lblAgrupacion3)
        Me.panelEdicion.Controls.Add(Me.lblPerfilAcceso)
        Me.panelEdicion.Controls.Add(Me.cbAgrupacion2)
        Me.panelEdicion.Controls.Add(Me.cbPerfilesAccesos)
        Me.panelEdicion.Controls.Add(Me.txtNombre)
        Me.panelEdicion.Controls.Add(Me.lblHuellas)
        Me.panelEdicion.Controls.Add(Me.txtApellido)
        Me.panelEdicion.Controls.Add(Me.ToolStrip3)
        Me.panelEdicion.Controls.Add(Me.cbAgrupacion1)
        Me.panelEdicion.Controls.Add(Me.pbCamara)
        Me.panelEdicion.Controls.Add(Me.txtLegajo)
        Me.panelEdicion.Controls.Add(Me.Label1)
        Me.panelEdicion.Controls.Add(Me.txtIDPersona)
        Me.panelEdicion.Controls.Add(Me.Label2)
        Me.panelEdicion.Controls.Add(Me.Label7)
        Me.panelEdicion.Controls.Add(Me.Label3)
        Me.panelEdicion.Controls.Add(Me.Label6)
        Me.panelEdicion.Controls.Add(Me.Label4)
        Me.panelEdicion.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.panelEdicion, "panelEdicion")
        Me.panelEdicion.Name = "panelEdicion"
        'upSBXPC
        resources.ApplyResources(Me.upSBXPC, "upSBXPC")
        Me.upSBXPC.Name = "upSBXPC"
        Me.upSBXPC.OcxState = CType(resources.GetObject("upSBXPC.OcxState"), System.Windows.Forms.AxHost.State)
        'txtVencimiento2
        Me.txtVencimiento2.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtVencimiento2, "txtVencimiento2")
        Me.txtVencimiento2.Name = "txtVencimiento2"
        'txtVencimiento1
        Me.txtVencimiento1.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtVencimiento1, "txtVencimiento1")
        Me.txtVencimiento1.Name = "txtVencimiento1"
        'panelAdicionales
        Me.panelAdicionales.BackColor = System.Drawing.SystemColors.Control
        Me.panelAdicionales.Controls.Add(Me.txtCUIL)
        Me.panelAdicionales.Controls.Add(Me.Label17)
        Me.panelAdicionales.Controls.Add(Me.txtMail)
        Me.panelAdicionales.Controls.Add(Me.lblMail)
        Me.panelAdicionales.Controls.Add(Me.dtiFechaNacimiento)
        Me.panelAdicionales.Controls.Add(Me.Label10)
        Me.panelAdicionales.Controls.Add(Me.txtTelefono)
        Me.panelAdicionales.Controls.Add(Me.txtDireccion)
        Me.panelAdicionales.Controls.Add(Me.Label11)
        Me.panelAdicionales.Controls.Add(Me.Label13)
        Me.panelAdicionales.Controls.Add(Me.ToolStrip5)
        resources.ApplyResources(Me.panelAdicionales, "panelAdicionales")
        Me.panelAdicionales.Name = "panelAdicionales"
        'txtCUIL
        Me.txtCUIL.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtCUIL, "txtCUIL")
        Me.txtCUIL.Name = "txtCUIL"
        'Label17
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label17.Name = "Label17"
        'txtMail
        Me.txtMail.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtMail, "txtMail")
        Me.txtMail.Name = "txtMail"
        'lblMail
        resources.ApplyResources(Me.lblMail, "lblMail")
        Me.lblMail.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblMail.Name = "lblMail"
        'dtiFechaNacimiento
        Me.dtiFechaNacimiento.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiFechaNacimiento.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiFechaNacimiento.ButtonDropDown.Visible = True
        resources.ApplyResources(Me.dtiFechaNacimiento, "dtiFechaNacimiento")
        Me.dtiFechaNacimiento.MonthCalendar.AnnuallyMarkedDates = CType(resources.GetObject("dtiFechaNacimiento.MonthCalendar.AnnuallyMarkedDates"), System.DateTime())
        Me.dtiFechaNacimiento.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtiFechaNacimiento.MonthCalendar.ClearButtonVisible = True
        Me.dtiFechaNacimiento.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiFechaNacimiento.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiFechaNacimiento.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiFechaNacimiento.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiFechaNacimiento.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiFechaNacimiento.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiFechaNacimiento.MonthCalendar.DisplayMonth = New Date(2011, 4, 1, 0, 0, 0, 0)
        Me.dtiFechaNacimiento.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dtiFechaNacimiento.MonthCalendar.MarkedDates = CType(resources.GetObject("dtiFechaNacimiento.MonthCalendar.MarkedDates"), System.DateTime())
        Me.dtiFechaNacimiento.MonthCalendar.MonthlyMarkedDates = CType(resources.GetObject("dtiFechaNacimiento.MonthCalendar.MonthlyMarkedDates"), System.DateTime())
        Me.dtiFechaNacimiento.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiFechaNacimiento.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiFechaNacimiento.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiFechaNacimiento.MonthCalendar.TodayButtonVisible = True
        Me.dtiFechaNacimiento.MonthCalendar.WeeklyMarkedDays = CType(resources.GetObject("dtiFechaNacimiento.MonthCalendar.WeeklyMarkedDays"), System.DayOfWeek())
        Me.dtiFechaNacimiento.Name = "dtiFechaNacimiento"
        'Label10
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label10.Name = "Label10"
        'txtTelefono
        Me.txtTelefono.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtTelefono, "txtTelefono")
        Me.txtTelefono.Name = "txtTelefono"
        'txtDireccion
        Me.txtDireccion.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtDireccion, "txtDireccion")
        Me.txtDireccion.Name = "txtDireccion"
        'Label11
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label11.Name = "Label11"
        'Label13
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label13.Name = "Label13"
        'ToolStrip5
        resources.ApplyResources(Me.ToolStrip5, "ToolStrip5")
        Me.ToolStrip5.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel7, Me.ToolStripButton3})
        Me.ToolStrip5.Name = "ToolStrip5"
        'ToolStripLabel7
        Me.ToolStripLabel7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        resources.ApplyResources(Me.ToolStripLabel7, "ToolStripLabel7")
        'ToolStripButton3
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.cancelar
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
        'lblBorrarRostro
        resources.ApplyResources(Me.lblBorrarRostro, "lblBorrarRostro")
        Me.lblBorrarRostro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBorrarRostro.ForeColor = System.Drawing.Color.Blue
        Me.lblBorrarRostro.Name = "lblBorrarRostro"
        'panelRelojesAsistencia
        Me.panelRelojesAsistencia.BackColor = System.Drawing.SystemColors.Control
        Me.panelRelojesAsistencia.Controls.Add(Me.LabelX2)
        Me.panelRelojesAsistencia.Controls.Add(Me.LabelX3)
        Me.panelRelojesAsistencia.Controls.Add(Me.LabelX5)
        Me.panelRelojesAsistencia.Controls.Add(Me.ToolStrip6)
        Me.panelRelojesAsistencia.Controls.Add(Me.lvRelojesAsistencia)
        resources.ApplyResources(Me.panelRelojesAsistencia, "panelRelojesAsistencia")
        Me.panelRelojesAsistencia.Name = "panelRelojesAsistencia"
        'LabelX2
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelX2.ForeColor = System.Drawing.Color.Blue
        Me.LabelX2.Name = "LabelX2"
        'LabelX3
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelX3.ForeColor = System.Drawing.Color.Blue
        Me.LabelX3.Name = "LabelX3"
        'LabelX5
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.Name = "LabelX5"
        'ToolStrip6
        resources.ApplyResources(Me.ToolStrip6, "ToolStrip6")
        Me.ToolStrip6.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip6.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6, Me.ToolStripButton5})
        Me.ToolStrip6.Name = "ToolStrip6"
        'ToolStripLabel6
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        resources.ApplyResources(Me.ToolStripLabel6, "ToolStripLabel6")
        'ToolStripButton5
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources.cancelar
        resources.ApplyResources(Me.ToolStripButton5, "ToolStripButton5")
        Me.ToolStripButton5.Name = "ToolStripButton5"
        'lvRelojesAsistencia
        Me.lvRelojesAsistencia.AllowColumnReorder = True
        Me.lvRelojesAsistencia.Border.Class = "ListViewBorder"
        Me.lvRelojesAsistencia.CheckBoxes = True
        Me.lvRelojesAsistencia.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvRelojesAsistencia.ContextMenuStrip = Me.MenuSeleccionar
        Me.lvRelojesAsistencia.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lvRelojesAsistencia.FullRowSelect = True
        resources.ApplyResources(Me.lvRelojesAsistencia, "lvRelojesAsistencia")
        Me.lvRelojesAsistencia.Name = "lvRelojesAsistencia"
        Me.lvRelojesAsistencia.UseCompatibleStateImageBehavior = False
        Me.lvRelojesAsistencia.View = System.Windows.Forms.View.Details
        'ColumnHeader1
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        'ColumnHeader2
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        'LabelX1
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelX1.ForeColor = System.Drawing.Color.Blue
        Me.LabelX1.Name = "LabelX1"
        'txtClave
        Me.txtClave.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtClave, "txtClave")
        Me.txtClave.Name = "txtClave"
        'Label15
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        'lblInfoFoto
        resources.ApplyResources(Me.lblInfoFoto, "lblInfoFoto")
        Me.lblInfoFoto.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblInfoFoto.Name = "lblInfoFoto"
        'btnWebCamCapturar
        Me.btnWebCamCapturar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnWebCamCapturar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnWebCamCapturar.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnWebCamCapturar, "btnWebCamCapturar")
        Me.btnWebCamCapturar.Image = My.Resources.Resources.silueta
        Me.btnWebCamCapturar.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnWebCamCapturar.Name = "btnWebCamCapturar"
        Me.btnWebCamCapturar.Tag = "Sacar foto con WEBCAM"
        'btnWebCamDesactivar
        Me.btnWebCamDesactivar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnWebCamDesactivar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnWebCamDesactivar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWebCamDesactivar.Image = My.Resources.Resources.WebCamDesactivar
        Me.btnWebCamDesactivar.ImageFixedSize = New System.Drawing.Size(30, 30)
        resources.ApplyResources(Me.btnWebCamDesactivar, "btnWebCamDesactivar")
        Me.btnWebCamDesactivar.Name = "btnWebCamDesactivar"
        Me.btnWebCamDesactivar.Tag = "Desactivar WEBCAM"
        'btnWebCamActivar
        Me.btnWebCamActivar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnWebCamActivar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnWebCamActivar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWebCamActivar.Image = My.Resources.Resources.WebCamActivar
        Me.btnWebCamActivar.ImageFixedSize = New System.Drawing.Size(30, 30)
        resources.ApplyResources(Me.btnWebCamActivar, "btnWebCamActivar")
        Me.btnWebCamActivar.Name = "btnWebCamActivar"
        Me.btnWebCamActivar.Tag = "Activar WEBCAM"
        'txtHorasFijas
        Me.txtHorasFijas.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtHorasFijas, "txtHorasFijas")
        Me.txtHorasFijas.Name = "txtHorasFijas"
        'lblHorasFijas
        resources.ApplyResources(Me.lblHorasFijas, "lblHorasFijas")
        Me.lblHorasFijas.Name = "lblHorasFijas"
        'lblAdicionales
        resources.ApplyResources(Me.lblAdicionales, "lblAdicionales")
        Me.lblAdicionales.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAdicionales.ForeColor = System.Drawing.Color.Blue
        Me.lblAdicionales.Name = "lblAdicionales"
        'dtiVencimiento2
        Me.dtiVencimiento2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiVencimiento2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiVencimiento2.ButtonDropDown.Visible = True
        resources.ApplyResources(Me.dtiVencimiento2, "dtiVencimiento2")
        Me.dtiVencimiento2.MonthCalendar.AnnuallyMarkedDates = CType(resources.GetObject("dtiVencimiento2.MonthCalendar.AnnuallyMarkedDates"), System.DateTime())
        Me.dtiVencimiento2.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtiVencimiento2.MonthCalendar.ClearButtonVisible = True
        Me.dtiVencimiento2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiVencimiento2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiVencimiento2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiVencimiento2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiVencimiento2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiVencimiento2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiVencimiento2.MonthCalendar.DisplayMonth = New Date(2010, 7, 1, 0, 0, 0, 0)
        Me.dtiVencimiento2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dtiVencimiento2.MonthCalendar.MarkedDates = CType(resources.GetObject("dtiVencimiento2.MonthCalendar.MarkedDates"), System.DateTime())
        Me.dtiVencimiento2.MonthCalendar.MonthlyMarkedDates = CType(resources.GetObject("dtiVencimiento2.MonthCalendar.MonthlyMarkedDates"), System.DateTime())
        Me.dtiVencimiento2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiVencimiento2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiVencimiento2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiVencimiento2.MonthCalendar.TodayButtonVisible = True
        Me.dtiVencimiento2.MonthCalendar.WeeklyMarkedDays = CType(resources.GetObject("dtiVencimiento2.MonthCalendar.WeeklyMarkedDays"), System.DayOfWeek())
        Me.dtiVencimiento2.Name = "dtiVencimiento2"
        'dtiVencimiento1
        Me.dtiVencimiento1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiVencimiento1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiVencimiento1.ButtonDropDown.Visible = True
        resources.ApplyResources(Me.dtiVencimiento1, "dtiVencimiento1")
        Me.dtiVencimiento1.MonthCalendar.AnnuallyMarkedDates = CType(resources.GetObject("dtiVencimiento1.MonthCalendar.AnnuallyMarkedDates"), System.DateTime())
        Me.dtiVencimiento1.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtiVencimiento1.MonthCalendar.ClearButtonVisible = True
        Me.dtiVencimiento1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiVencimiento1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiVencimiento1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiVencimiento1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiVencimiento1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiVencimiento1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiVencimiento1.MonthCalendar.DisplayMonth = New Date(2010, 7, 1, 0, 0, 0, 0)
        Me.dtiVencimiento1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dtiVencimiento1.MonthCalendar.MarkedDates = CType(resources.GetObject("dtiVencimiento1.MonthCalendar.MarkedDates"), System.DateTime())
        Me.dtiVencimiento1.MonthCalendar.MonthlyMarkedDates = CType(resources.GetObject("dtiVencimiento1.MonthCalendar.MonthlyMarkedDates"), System.DateTime())
        Me.dtiVencimiento1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiVencimiento1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiVencimiento1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiVencimiento1.MonthCalendar.TodayButtonVisible = True
        Me.dtiVencimiento1.MonthCalendar.WeeklyMarkedDays = CType(resources.GetObject("dtiVencimiento1.MonthCalendar.WeeklyMarkedDays"), System.DayOfWeek())
        Me.dtiVencimiento1.Name = "dtiVencimiento1"
        'lblVencimiento2
        resources.ApplyResources(Me.lblVencimiento2, "lblVencimiento2")
        Me.lblVencimiento2.Name = "lblVencimiento2"
        'lblVencimiento1
        resources.ApplyResources(Me.lblVencimiento1, "lblVencimiento1")
        Me.lblVencimiento1.Name = "lblVencimiento1"
        'Label8
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        'lblEnrolar
        resources.ApplyResources(Me.lblEnrolar, "lblEnrolar")
        Me.lblEnrolar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblEnrolar.ForeColor = System.Drawing.Color.Blue
        Me.lblEnrolar.Name = "lblEnrolar"
        'lblLimpiarHuellas
        resources.ApplyResources(Me.lblLimpiarHuellas, "lblLimpiarHuellas")
        Me.lblLimpiarHuellas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLimpiarHuellas.ForeColor = System.Drawing.Color.Blue
        Me.lblLimpiarHuellas.Name = "lblLimpiarHuellas"
        'cbTipoEnroll
        Me.cbTipoEnroll.DisplayMember = "Text"
        Me.cbTipoEnroll.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbTipoEnroll.FormattingEnabled = True
        resources.ApplyResources(Me.cbTipoEnroll, "cbTipoEnroll")
        Me.cbTipoEnroll.Name = "cbTipoEnroll"
        'lblAgrupacion1
        resources.ApplyResources(Me.lblAgrupacion1, "lblAgrupacion1")
        Me.lblAgrupacion1.Name = "lblAgrupacion1"
        'cbHorario
        Me.cbHorario.DisplayMember = "Text"
        Me.cbHorario.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbHorario.DropDownWidth = 250
        Me.cbHorario.FormattingEnabled = True
        resources.ApplyResources(Me.cbHorario, "cbHorario")
        Me.cbHorario.Name = "cbHorario"
        'dtiFechaBaja
        Me.dtiFechaBaja.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiFechaBaja.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiFechaBaja.ButtonDropDown.Visible = True
        resources.ApplyResources(Me.dtiFechaBaja, "dtiFechaBaja")
        Me.dtiFechaBaja.MonthCalendar.AnnuallyMarkedDates = CType(resources.GetObject("dtiFechaBaja.MonthCalendar.AnnuallyMarkedDates"), System.DateTime())
        Me.dtiFechaBaja.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtiFechaBaja.MonthCalendar.ClearButtonVisible = True
        Me.dtiFechaBaja.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiFechaBaja.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiFechaBaja.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiFechaBaja.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiFechaBaja.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiFechaBaja.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiFechaBaja.MonthCalendar.DisplayMonth = New Date(2011, 4, 1, 0, 0, 0, 0)
        Me.dtiFechaBaja.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dtiFechaBaja.MonthCalendar.MarkedDates = CType(resources.GetObject("dtiFechaBaja.MonthCalendar.MarkedDates"), System.DateTime())
        Me.dtiFechaBaja.MonthCalendar.MonthlyMarkedDates = CType(resources.GetObject("dtiFechaBaja.MonthCalendar.MonthlyMarkedDates"), System.DateTime())
        Me.dtiFechaBaja.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiFechaBaja.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiFechaBaja.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiFechaBaja.MonthCalendar.TodayButtonVisible = True
        Me.dtiFechaBaja.MonthCalendar.WeeklyMarkedDays = CType(resources.GetObject("dtiFechaBaja.MonthCalendar.WeeklyMarkedDays"), System.DayOfWeek())
        Me.dtiFechaBaja.Name = "dtiFechaBaja"
        'lblHorario
        resources.ApplyResources(Me.lblHorario, "lblHorario")
        Me.lblHorario.Name = "lblHorario"
        'chkPrimeraUltima
        resources.ApplyResources(Me.chkPrimeraUltima, "chkPrimeraUltima")
        Me.chkPrimeraUltima.Name = "chkPrimeraUltima"
        'Label12
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        'dtiInicioRotacion
        Me.dtiInicioRotacion.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiInicioRotacion.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiInicioRotacion.ButtonDropDown.Visible = True
        resources.ApplyResources(Me.dtiInicioRotacion, "dtiInicioRotacion")
        Me.dtiInicioRotacion.MonthCalendar.AnnuallyMarkedDates = CType(resources.GetObject("dtiInicioRotacion.MonthCalendar.AnnuallyMarkedDates"), System.DateTime())
        Me.dtiInicioRotacion.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtiInicioRotacion.MonthCalendar.ClearButtonVisible = True
        Me.dtiInicioRotacion.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiInicioRotacion.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiInicioRotacion.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiInicioRotacion.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiInicioRotacion.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiInicioRotacion.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiInicioRotacion.MonthCalendar.DisplayMonth = New Date(2010, 7, 1, 0, 0, 0, 0)
        Me.dtiInicioRotacion.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dtiInicioRotacion.MonthCalendar.MarkedDates = CType(resources.GetObject("dtiInicioRotacion.MonthCalendar.MarkedDates"), System.DateTime())
        Me.dtiInicioRotacion.MonthCalendar.MonthlyMarkedDates = CType(resources.GetObject("dtiInicioRotacion.MonthCalendar.MonthlyMarkedDates"), System.DateTime())
        Me.dtiInicioRotacion.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiInicioRotacion.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiInicioRotacion.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiInicioRotacion.MonthCalendar.TodayButtonVisible = True
        Me.dtiInicioRotacion.MonthCalendar.WeeklyMarkedDays = CType(resources.GetObject("dtiInicioRotacion.MonthCalendar.WeeklyMarkedDays"), System.DayOfWeek())
        Me.dtiInicioRotacion.Name = "dtiInicioRotacion"
        'dtiFechaAlta
        Me.dtiFechaAlta.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiFechaAlta.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiFechaAlta.ButtonDropDown.Visible = True
        resources.ApplyResources(Me.dtiFechaAlta, "dtiFechaAlta")
        Me.dtiFechaAlta.MonthCalendar.AnnuallyMarkedDates = CType(resources.GetObject("dtiFechaAlta.MonthCalendar.AnnuallyMarkedDates"), System.DateTime())
        Me.dtiFechaAlta.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtiFechaAlta.MonthCalendar.ClearButtonVisible = True
        Me.dtiFechaAlta.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiFechaAlta.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiFechaAlta.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiFechaAlta.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiFechaAlta.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiFechaAlta.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiFechaAlta.MonthCalendar.DisplayMonth = New Date(2011, 4, 1, 0, 0, 0, 0)
        Me.dtiFechaAlta.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dtiFechaAlta.MonthCalendar.MarkedDates = CType(resources.GetObject("dtiFechaAlta.MonthCalendar.MarkedDates"), System.DateTime())
        Me.dtiFechaAlta.MonthCalendar.MonthlyMarkedDates = CType(resources.GetObject("dtiFechaAlta.MonthCalendar.MonthlyMarkedDates"), System.DateTime())
        Me.dtiFechaAlta.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiFechaAlta.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiFechaAlta.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiFechaAlta.MonthCalendar.TodayButtonVisible = True
        Me.dtiFechaAlta.MonthCalendar.WeeklyMarkedDays = CType(resources.GetObject("dtiFechaAlta.MonthCalendar.WeeklyMarkedDays"), System.DayOfWeek())
        Me.dtiFechaAlta.Name = "dtiFechaAlta"
        'chkExtras
        resources.ApplyResources(Me.chkExtras, "chkExtras")
        Me.chkExtras.Name = "chkExtras"
        'txtFechaAlta
        Me.txtFechaAlta.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtFechaAlta, "txtFechaAlta")
        Me.txtFechaAlta.Name = "txtFechaAlta"
        'lblRotacion
        resources.ApplyResources(Me.lblRotacion, "lblRotacion")
        Me.lblRotacion.Name = "lblRotacion"
        'Label9
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        'txtTarjeta
        Me.txtTarjeta.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtTarjeta, "txtTarjeta")
        Me.txtTarjeta.Name = "txtTarjeta"
        'cbCategoria
        Me.cbCategoria.DisplayMember = "Text"
        Me.cbCategoria.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbCategoria.FormattingEnabled = True
        resources.ApplyResources(Me.cbCategoria, "cbCategoria")
        Me.cbCategoria.Name = "cbCategoria"
        'cbAgrupacion3
        Me.cbAgrupacion3.DisplayMember = "Text"
        Me.cbAgrupacion3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupacion3.FormattingEnabled = True
        resources.ApplyResources(Me.cbAgrupacion3, "cbAgrupacion3")
        Me.cbAgrupacion3.Name = "cbAgrupacion3"
        'txtIDEnroll
        Me.txtIDEnroll.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtIDEnroll, "txtIDEnroll")
        Me.txtIDEnroll.Name = "txtIDEnroll"
        'chkSabadoIngles
        resources.ApplyResources(Me.chkSabadoIngles, "chkSabadoIngles")
        Me.chkSabadoIngles.Name = "chkSabadoIngles"
        'lblCategoria
        resources.ApplyResources(Me.lblCategoria, "lblCategoria")
        Me.lblCategoria.Name = "lblCategoria"
        'lblAgrupacion2
        resources.ApplyResources(Me.lblAgrupacion2, "lblAgrupacion2")
        Me.lblAgrupacion2.Name = "lblAgrupacion2"
        'lblTipoPersona
        resources.ApplyResources(Me.lblTipoPersona, "lblTipoPersona")
        Me.lblTipoPersona.Name = "lblTipoPersona"
        'txtNombreCorto
        Me.txtNombreCorto.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtNombreCorto, "txtNombreCorto")
        Me.txtNombreCorto.Name = "txtNombreCorto"
        'cbTipoPersona
        Me.cbTipoPersona.DisplayMember = "Text"
        Me.cbTipoPersona.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbTipoPersona.FormattingEnabled = True
        resources.ApplyResources(Me.cbTipoPersona, "cbTipoPersona")
        Me.cbTipoPersona.Name = "cbTipoPersona"
        'lblAgrupacion3
        resources.ApplyResources(Me.lblAgrupacion3, "lblAgrupacion3")
        Me.lblAgrupacion3.Name = "lblAgrupacion3"
        'lblPerfilAcceso
        resources.ApplyResources(Me.lblPerfilAcceso, "lblPerfilAcceso")
        Me.lblPerfilAcceso.Name = "lblPerfilAcceso"
        'cbAgrupacion2
        Me.cbAgrupacion2.DisplayMember = "Text"
        Me.cbAgrupacion2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupacion2.FormattingEnabled = True
        resources.ApplyResources(Me.cbAgrupacion2, "cbAgrupacion2")
        Me.cbAgrupacion2.Name = "cbAgrupacion2"
        'cbPerfilesAccesos
        Me.cbPerfilesAccesos.DisplayMember = "Text"
        Me.cbPerfilesAccesos.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbPerfilesAccesos.FormattingEnabled = True
        resources.ApplyResources(Me.cbPerfilesAccesos, "cbPerfilesAccesos")
        Me.cbPerfilesAccesos.Name = "cbPerfilesAccesos"
        'txtNombre
        Me.txtNombre.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtNombre, "txtNombre")
        Me.txtNombre.Name = "txtNombre"
        'lblHuellas
        resources.ApplyResources(Me.lblHuellas, "lblHuellas")
        Me.lblHuellas.Name = "lblHuellas"
        'txtApellido
        Me.txtApellido.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtApellido, "txtApellido")
        Me.txtApellido.Name = "txtApellido"
        'ToolStrip3
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLblPanelDatos})
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.Name = "ToolStrip3"
        'tsLblPanelDatos
        Me.tsLblPanelDatos.ForeColor = System.Drawing.Color.Navy
        Me.tsLblPanelDatos.Name = "tsLblPanelDatos"
        resources.ApplyResources(Me.tsLblPanelDatos, "tsLblPanelDatos")
        'cbAgrupacion1
        Me.cbAgrupacion1.DisplayMember = "Text"
        Me.cbAgrupacion1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAgrupacion1.DropDownWidth = 300
        Me.cbAgrupacion1.FormattingEnabled = True
        resources.ApplyResources(Me.cbAgrupacion1, "cbAgrupacion1")
        Me.cbAgrupacion1.Name = "cbAgrupacion1"
        'pbCamara
        Me.pbCamara.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbCamara.Image = My.Resources.Resources.silueta
        resources.ApplyResources(Me.pbCamara, "pbCamara")
        Me.pbCamara.Name = "pbCamara"
        Me.pbCamara.TabStop = False
        Me.pbCamara.Tag = "Haga clic para buscar una foto"
        'txtLegajo
        Me.txtLegajo.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtLegajo, "txtLegajo")
        Me.txtLegajo.Name = "txtLegajo"
        'Label1
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        'txtIDPersona
        Me.txtIDPersona.Border.Class = "TextBoxBorder"
        resources.ApplyResources(Me.txtIDPersona, "txtIDPersona")
        Me.txtIDPersona.Name = "txtIDPersona"
        'Label2
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        'Label7
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        'Label3
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        'Label6
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        'Label4
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        'Label5
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        'MenuAcciones
        Me.MenuAcciones.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuAcciones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccionesToolStripMenuItem})
        resources.ApplyResources(Me.MenuAcciones, "MenuAcciones")
        Me.MenuAcciones.Name = "MenuAcciones"
        'AccionesToolStripMenuItem
        Me.AccionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNueva, Me.tsmEditar, Me.tsmBorrar, Me.ToolStripMenuItem1, Me.tsmGrabar, Me.tsmCancelar, Me.ToolStripMenuItem3, Me.SalirToolStripMenuItem})
        Me.AccionesToolStripMenuItem.Name = "AccionesToolStripMenuItem"
        resources.ApplyResources(Me.AccionesToolStripMenuItem, "AccionesToolStripMenuItem")
        'tsmNueva
        Me.tsmNueva.Name = "tsmNueva"
        resources.ApplyResources(Me.tsmNueva, "tsmNueva")
        'tsmEditar
        Me.tsmEditar.Name = "tsmEditar"
        resources.ApplyResources(Me.tsmEditar, "tsmEditar")
        'tsmBorrar
        Me.tsmBorrar.Name = "tsmBorrar"
        resources.ApplyResources(Me.tsmBorrar, "tsmBorrar")
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        'tsmGrabar
        Me.tsmGrabar.Name = "tsmGrabar"
        resources.ApplyResources(Me.tsmGrabar, "tsmGrabar")
        'tsmCancelar
        Me.tsmCancelar.Name = "tsmCancelar"
        resources.ApplyResources(Me.tsmCancelar, "tsmCancelar")
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        'SalirToolStripMenuItem
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        resources.ApplyResources(Me.SalirToolStripMenuItem, "SalirToolStripMenuItem")
        'formPersonas
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.MenuAcciones)
        Me.Controls.Add(Me.panelListaPersonas)
        Me.Controls.Add(Me.panelEdicion)
        Me.Controls.Add(Me.panelBusquedaPesona)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuAcciones
        Me.MaximizeBox = False
        Me.Name = "formPersonas"
        Me.panelBusquedaPesona.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelListaPersonas.ResumeLayout(False)
        Me.panelListaPersonas.PerformLayout()
        Me.panelMasOperaciones.ResumeLayout(False)
        Me.panelMasOperaciones.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dtiInicioRotacionMO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtiFechaAltaMO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        Me.panelRelojes.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.MenuSeleccionar.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelEdicion.ResumeLayout(False)
        Me.panelEdicion.PerformLayout()
        CType(Me.upSBXPC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAdicionales.ResumeLayout(False)
        Me.panelAdicionales.PerformLayout()
        CType(Me.dtiFechaNacimiento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.panelRelojesAsistencia.ResumeLayout(False)
        Me.panelRelojesAsistencia.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        CType(Me.dtiVencimiento2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtiVencimiento1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtiFechaBaja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtiInicioRotacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtiFechaAlta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.pbCamara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuAcciones.ResumeLayout(False)
        Me.MenuAcciones.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
