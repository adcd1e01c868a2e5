<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formNovedades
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
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lvNovedades = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmNueva = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbBuscar = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtDato = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.lblTodasNov = New System.Windows.Forms.ToolStripLabel()
        Me.lblNingunaNov = New System.Windows.Forms.ToolStripLabel()
        Me.panelDatos = New System.Windows.Forms.Panel()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.chkCruceDia = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckFeriadoPagaExtras = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckFeriadoPagaNormales = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cbJustificacion = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbHorario = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblJustificacion = New DevComponents.DotNetBar.LabelX()
        Me.lblHorario = New DevComponents.DotNetBar.LabelX()
        Me.panelPersonas = New System.Windows.Forms.Panel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBuscarPersonas = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrarPersona = New System.Windows.Forms.ToolStripButton()
        Me.lblTodas = New System.Windows.Forms.ToolStripLabel()
        Me.lblNinguna = New System.Windows.Forms.ToolStripLabel()
        Me.lvNovedadPersonas = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.txtDescripcion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtID = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbTipo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.optPersonas = New System.Windows.Forms.RadioButton()
        Me.optEmpresa = New System.Windows.Forms.RadioButton()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNueva = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.btnNueva = New System.Windows.Forms.ToolStripButton()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrar = New System.Windows.Forms.ToolStripButton()
        Me.brnSalir = New System.Windows.Forms.ToolStripButton()
        Me.grpbDias = New System.Windows.Forms.GroupBox()
        Me.chkLunes = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkMartes = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkJueves = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkMiercoles = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkDomingo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkSabado = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkViernes = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelDatos.SuspendLayout()
        Me.panelPersonas.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.grpbDias.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lvNovedades)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(16, 33)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(676, 548)
        Me.Panel1.TabIndex = 0
        '
        'lvNovedades
        '
        '
        '
        '
        Me.lvNovedades.Border.Class = "ListViewBorder"
        Me.lvNovedades.CheckBoxes = True
        Me.lvNovedades.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvNovedades.FullRowSelect = True
        Me.lvNovedades.Location = New System.Drawing.Point(4, 31)
        Me.lvNovedades.Margin = New System.Windows.Forms.Padding(4)
        Me.lvNovedades.Name = "lvNovedades"
        Me.lvNovedades.Size = New System.Drawing.Size(672, 517)
        Me.lvNovedades.TabIndex = 1
        Me.lvNovedades.UseCompatibleStateImageBehavior = False
        Me.lvNovedades.View = System.Windows.Forms.View.Details
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmNueva, Me.cmEditar, Me.cmBorrar, Me.ToolStripMenuItem2, Me.cmGrabar, Me.cmCancelar})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(136, 130)
        '
        'cmNueva
        '
        Me.cmNueva.Name = "cmNueva"
        Me.cmNueva.Size = New System.Drawing.Size(135, 24)
        Me.cmNueva.Text = "Nueva"
        '
        'cmEditar
        '
        Me.cmEditar.Name = "cmEditar"
        Me.cmEditar.Size = New System.Drawing.Size(135, 24)
        Me.cmEditar.Text = "Editar"
        '
        'cmBorrar
        '
        Me.cmBorrar.Name = "cmBorrar"
        Me.cmBorrar.Size = New System.Drawing.Size(135, 24)
        Me.cmBorrar.Text = "Borrar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(132, 6)
        '
        'cmGrabar
        '
        Me.cmGrabar.Name = "cmGrabar"
        Me.cmGrabar.Size = New System.Drawing.Size(135, 24)
        Me.cmGrabar.Text = "Grabar"
        '
        'cmCancelar
        '
        Me.cmCancelar.Name = "cmCancelar"
        Me.cmCancelar.Size = New System.Drawing.Size(135, 24)
        Me.cmCancelar.Text = "Cancelar"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cbBuscar, Me.ToolStripLabel2, Me.txtDato, Me.btnBuscar, Me.lblTodasNov, Me.lblNingunaNov})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(676, 28)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(79, 25)
        Me.ToolStripLabel1.Text = "Buscar por"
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
        Me.ToolStripLabel2.Size = New System.Drawing.Size(42, 25)
        Me.ToolStripLabel2.Text = "Dato"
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
        'lblTodasNov
        '
        Me.lblTodasNov.IsLink = True
        Me.lblTodasNov.Name = "lblTodasNov"
        Me.lblTodasNov.Size = New System.Drawing.Size(48, 25)
        Me.lblTodasNov.Text = "Todas"
        '
        'lblNingunaNov
        '
        Me.lblNingunaNov.IsLink = True
        Me.lblNingunaNov.Name = "lblNingunaNov"
        Me.lblNingunaNov.Size = New System.Drawing.Size(65, 25)
        Me.lblNingunaNov.Text = "Ninguna"
        '
        'panelDatos
        '
        Me.panelDatos.BackColor = System.Drawing.SystemColors.Control
        Me.panelDatos.Controls.Add(Me.grpbDias)
        Me.panelDatos.Controls.Add(Me.dtpHasta)
        Me.panelDatos.Controls.Add(Me.dtpDesde)
        Me.panelDatos.Controls.Add(Me.chkCruceDia)
        Me.panelDatos.Controls.Add(Me.ckFeriadoPagaExtras)
        Me.panelDatos.Controls.Add(Me.ckFeriadoPagaNormales)
        Me.panelDatos.Controls.Add(Me.cbJustificacion)
        Me.panelDatos.Controls.Add(Me.cbHorario)
        Me.panelDatos.Controls.Add(Me.lblJustificacion)
        Me.panelDatos.Controls.Add(Me.lblHorario)
        Me.panelDatos.Controls.Add(Me.panelPersonas)
        Me.panelDatos.Controls.Add(Me.txtDescripcion)
        Me.panelDatos.Controls.Add(Me.txtID)
        Me.panelDatos.Controls.Add(Me.cbTipo)
        Me.panelDatos.Controls.Add(Me.optPersonas)
        Me.panelDatos.Controls.Add(Me.optEmpresa)
        Me.panelDatos.Controls.Add(Me.LabelX5)
        Me.panelDatos.Controls.Add(Me.LabelX3)
        Me.panelDatos.Controls.Add(Me.LabelX6)
        Me.panelDatos.Controls.Add(Me.LabelX4)
        Me.panelDatos.Controls.Add(Me.LabelX2)
        Me.panelDatos.Controls.Add(Me.LabelX1)
        Me.panelDatos.Controls.Add(Me.ToolStrip2)
        Me.panelDatos.Location = New System.Drawing.Point(700, 33)
        Me.panelDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.panelDatos.Name = "panelDatos"
        Me.panelDatos.Size = New System.Drawing.Size(597, 548)
        Me.panelDatos.TabIndex = 1
        '
        'dtpHasta
        '
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHasta.Location = New System.Drawing.Point(399, 95)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(172, 22)
        Me.dtpHasta.TabIndex = 26
        '
        'dtpDesde
        '
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesde.Location = New System.Drawing.Point(129, 95)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(180, 22)
        Me.dtpDesde.TabIndex = 25
        '
        'chkCruceDia
        '
        Me.chkCruceDia.Location = New System.Drawing.Point(302, 207)
        Me.chkCruceDia.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCruceDia.Name = "chkCruceDia"
        Me.chkCruceDia.Size = New System.Drawing.Size(131, 20)
        Me.chkCruceDia.TabIndex = 24
        Me.chkCruceDia.Text = "Aplica por jornada"
        '
        'ckFeriadoPagaExtras
        '
        Me.ckFeriadoPagaExtras.Location = New System.Drawing.Point(302, 230)
        Me.ckFeriadoPagaExtras.Margin = New System.Windows.Forms.Padding(4)
        Me.ckFeriadoPagaExtras.Name = "ckFeriadoPagaExtras"
        Me.ckFeriadoPagaExtras.Size = New System.Drawing.Size(125, 21)
        Me.ckFeriadoPagaExtras.TabIndex = 21
        Me.ckFeriadoPagaExtras.Text = "Paga Hs Extras"
        '
        'ckFeriadoPagaNormales
        '
        Me.ckFeriadoPagaNormales.Location = New System.Drawing.Point(425, 230)
        Me.ckFeriadoPagaNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.ckFeriadoPagaNormales.Name = "ckFeriadoPagaNormales"
        Me.ckFeriadoPagaNormales.Size = New System.Drawing.Size(140, 23)
        Me.ckFeriadoPagaNormales.TabIndex = 20
        Me.ckFeriadoPagaNormales.Text = "Paga Hs Normales"
        '
        'cbJustificacion
        '
        Me.cbJustificacion.DisplayMember = "Text"
        Me.cbJustificacion.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJustificacion.FormattingEnabled = True
        Me.cbJustificacion.ItemHeight = 14
        Me.cbJustificacion.Location = New System.Drawing.Point(385, 204)
        Me.cbJustificacion.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJustificacion.Name = "cbJustificacion"
        Me.cbJustificacion.Size = New System.Drawing.Size(184, 20)
        Me.cbJustificacion.TabIndex = 18
        '
        'cbHorario
        '
        Me.cbHorario.DisplayMember = "Text"
        Me.cbHorario.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbHorario.FormattingEnabled = True
        Me.cbHorario.ItemHeight = 14
        Me.cbHorario.Location = New System.Drawing.Point(385, 204)
        Me.cbHorario.Margin = New System.Windows.Forms.Padding(4)
        Me.cbHorario.Name = "cbHorario"
        Me.cbHorario.Size = New System.Drawing.Size(184, 20)
        Me.cbHorario.TabIndex = 19
        '
        'lblJustificacion
        '
        Me.lblJustificacion.AutoSize = True
        Me.lblJustificacion.Location = New System.Drawing.Point(293, 210)
        Me.lblJustificacion.Margin = New System.Windows.Forms.Padding(4)
        Me.lblJustificacion.Name = "lblJustificacion"
        Me.lblJustificacion.Size = New System.Drawing.Size(74, 17)
        Me.lblJustificacion.TabIndex = 17
        Me.lblJustificacion.Text = "Justificacion"
        '
        'lblHorario
        '
        Me.lblHorario.AutoSize = True
        Me.lblHorario.Location = New System.Drawing.Point(325, 210)
        Me.lblHorario.Margin = New System.Windows.Forms.Padding(4)
        Me.lblHorario.Name = "lblHorario"
        Me.lblHorario.Size = New System.Drawing.Size(45, 17)
        Me.lblHorario.TabIndex = 16
        Me.lblHorario.Text = "Horario"
        '
        'panelPersonas
        '
        Me.panelPersonas.Controls.Add(Me.ToolStrip4)
        Me.panelPersonas.Controls.Add(Me.lvNovedadPersonas)
        Me.panelPersonas.Location = New System.Drawing.Point(52, 282)
        Me.panelPersonas.Margin = New System.Windows.Forms.Padding(4)
        Me.panelPersonas.Name = "panelPersonas"
        Me.panelPersonas.Size = New System.Drawing.Size(517, 255)
        Me.panelPersonas.TabIndex = 15
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel5, Me.ToolStripSeparator1, Me.btnBuscarPersonas, Me.btnBorrarPersona, Me.lblTodas, Me.lblNinguna})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(517, 27)
        Me.ToolStrip4.TabIndex = 1
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(136, 24)
        Me.ToolStripLabel5.Text = "Personas Afectadas"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'btnBuscarPersonas
        '
        Me.btnBuscarPersonas.Image = My.Resources.Resources.buscar3
        Me.btnBuscarPersonas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscarPersonas.Name = "btnBuscarPersonas"
        Me.btnBuscarPersonas.Size = New System.Drawing.Size(76, 24)
        Me.btnBuscarPersonas.Text = "Buscar"
        '
        'btnBorrarPersona
        '
        Me.btnBorrarPersona.Image = My.Resources.Resources.borrar3
        Me.btnBorrarPersona.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrarPersona.Name = "btnBorrarPersona"
        Me.btnBorrarPersona.Size = New System.Drawing.Size(74, 24)
        Me.btnBorrarPersona.Text = "Borrar"
        '
        'lblTodas
        '
        Me.lblTodas.IsLink = True
        Me.lblTodas.Name = "lblTodas"
        Me.lblTodas.Size = New System.Drawing.Size(48, 24)
        Me.lblTodas.Text = "Todas"
        '
        'lblNinguna
        '
        Me.lblNinguna.IsLink = True
        Me.lblNinguna.Name = "lblNinguna"
        Me.lblNinguna.Size = New System.Drawing.Size(65, 24)
        Me.lblNinguna.Text = "Ninguna"
        '
        'lvNovedadPersonas
        '
        Me.lvNovedadPersonas.BackColor = System.Drawing.Color.FloralWhite
        '
        '
        '
        Me.lvNovedadPersonas.Border.Class = "ListViewBorder"
        Me.lvNovedadPersonas.CheckBoxes = True
        Me.lvNovedadPersonas.FullRowSelect = True
        Me.lvNovedadPersonas.GridLines = True
        Me.lvNovedadPersonas.Location = New System.Drawing.Point(0, 33)
        Me.lvNovedadPersonas.Margin = New System.Windows.Forms.Padding(4)
        Me.lvNovedadPersonas.Name = "lvNovedadPersonas"
        Me.lvNovedadPersonas.Size = New System.Drawing.Size(513, 218)
        Me.lvNovedadPersonas.TabIndex = 0
        Me.lvNovedadPersonas.UseCompatibleStateImageBehavior = False
        Me.lvNovedadPersonas.View = System.Windows.Forms.View.Details
        '
        'txtDescripcion
        '
        '
        '
        '
        Me.txtDescripcion.Border.Class = "TextBoxBorder"
        Me.txtDescripcion.Location = New System.Drawing.Point(127, 66)
        Me.txtDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(444, 22)
        Me.txtDescripcion.TabIndex = 14
        '
        'txtID
        '
        '
        '
        '
        Me.txtID.Border.Class = "TextBoxBorder"
        Me.txtID.Location = New System.Drawing.Point(127, 39)
        Me.txtID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(91, 22)
        Me.txtID.TabIndex = 13
        '
        'cbTipo
        '
        Me.cbTipo.DisplayMember = "Text"
        Me.cbTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbTipo.FormattingEnabled = True
        Me.cbTipo.ItemHeight = 14
        Me.cbTipo.Location = New System.Drawing.Point(127, 204)
        Me.cbTipo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbTipo.Name = "cbTipo"
        Me.cbTipo.Size = New System.Drawing.Size(152, 20)
        Me.cbTipo.TabIndex = 17
        '
        'optPersonas
        '
        Me.optPersonas.AutoSize = True
        Me.optPersonas.ForeColor = System.Drawing.Color.MidnightBlue
        Me.optPersonas.Location = New System.Drawing.Point(285, 259)
        Me.optPersonas.Margin = New System.Windows.Forms.Padding(4)
        Me.optPersonas.Name = "optPersonas"
        Me.optPersonas.Size = New System.Drawing.Size(173, 21)
        Me.optPersonas.TabIndex = 23
        Me.optPersonas.Text = "Seleccion de personas"
        Me.optPersonas.UseVisualStyleBackColor = True
        '
        'optEmpresa
        '
        Me.optEmpresa.AutoSize = True
        Me.optEmpresa.Checked = True
        Me.optEmpresa.ForeColor = System.Drawing.Color.MidnightBlue
        Me.optEmpresa.Location = New System.Drawing.Point(127, 259)
        Me.optEmpresa.Margin = New System.Windows.Forms.Padding(4)
        Me.optEmpresa.Name = "optEmpresa"
        Me.optEmpresa.Size = New System.Drawing.Size(136, 21)
        Me.optEmpresa.TabIndex = 22
        Me.optEmpresa.TabStop = True
        Me.optEmpresa.Text = "Toda la empresa"
        Me.optEmpresa.UseVisualStyleBackColor = True
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Location = New System.Drawing.Point(53, 261)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(54, 17)
        Me.LabelX5.TabIndex = 9
        Me.LabelX5.Text = "Afecta a:"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(69, 100)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(40, 17)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = "Desde"
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Location = New System.Drawing.Point(83, 210)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(28, 17)
        Me.LabelX6.TabIndex = 6
        Me.LabelX6.Text = "Tipo"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(336, 100)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(36, 17)
        Me.LabelX4.TabIndex = 4
        Me.LabelX4.Text = "Hasta"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(35, 72)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(71, 17)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Descripcion"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(35, 46)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(69, 17)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Id Novedad"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(597, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(147, 22)
        Me.ToolStripLabel3.Text = "Datos de la novedad"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1313, 28)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNueva, Me.tsmEditar, Me.tsmBorrar, Me.ToolStripMenuItem1, Me.tsmGrabar, Me.tsmCancelar, Me.ToolStripSeparator2, Me.SalirToolStripMenuItem})
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(58, 24)
        Me.MenuToolStripMenuItem.Text = "Menu"
        '
        'tsmNueva
        '
        Me.tsmNueva.Name = "tsmNueva"
        Me.tsmNueva.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmNueva.Size = New System.Drawing.Size(153, 26)
        Me.tsmNueva.Text = "Nueva"
        '
        'tsmEditar
        '
        Me.tsmEditar.Name = "tsmEditar"
        Me.tsmEditar.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmEditar.Size = New System.Drawing.Size(153, 26)
        Me.tsmEditar.Text = "Editar"
        '
        'tsmBorrar
        '
        Me.tsmBorrar.Name = "tsmBorrar"
        Me.tsmBorrar.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.tsmBorrar.Size = New System.Drawing.Size(153, 26)
        Me.tsmBorrar.Text = "Borrar"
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
        'tsmCancelar
        '
        Me.tsmCancelar.Name = "tsmCancelar"
        Me.tsmCancelar.Size = New System.Drawing.Size(153, 26)
        Me.tsmCancelar.Text = "Cancelar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(150, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(153, 26)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.ToolStrip3)
        Me.Panel3.Location = New System.Drawing.Point(16, 585)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1281, 81)
        Me.Panel3.TabIndex = 2
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNueva, Me.btnGrabar, Me.btnCancelar, Me.btnBorrar, Me.brnSalir})
        Me.ToolStrip3.Location = New System.Drawing.Point(623, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(663, 81)
        Me.ToolStrip3.TabIndex = 5
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'btnNueva
        '
        Me.btnNueva.Image = My.Resources.Resources.nuevo1
        Me.btnNueva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNueva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNueva.Name = "btnNueva"
        Me.btnNueva.Size = New System.Drawing.Size(104, 78)
        Me.btnNueva.Text = "Nuevo"
        '
        'btnGrabar
        '
        Me.btnGrabar.Image = My.Resources.Resources.grabar41
        Me.btnGrabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(115, 78)
        Me.btnGrabar.Text = "Grabar"
        '
        'btnCancelar
        '
        Me.btnCancelar.AutoToolTip = False
        Me.btnCancelar.Image = My.Resources.Resources.cancelar2
        Me.btnCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 78)
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.ToolTipText = "pppppp"
        '
        'btnBorrar
        '
        Me.btnBorrar.Image = My.Resources.Resources.borrar3
        Me.btnBorrar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBorrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(101, 78)
        Me.btnBorrar.Text = "Borrar"
        '
        'brnSalir
        '
        Me.brnSalir.Image = My.Resources.Resources.salir11
        Me.brnSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.brnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.brnSalir.Name = "brnSalir"
        Me.brnSalir.Size = New System.Drawing.Size(88, 78)
        Me.brnSalir.Text = "Salir"
        '
        'grpbDias
        '
        Me.grpbDias.Controls.Add(Me.chkDomingo)
        Me.grpbDias.Controls.Add(Me.chkSabado)
        Me.grpbDias.Controls.Add(Me.chkViernes)
        Me.grpbDias.Controls.Add(Me.chkJueves)
        Me.grpbDias.Controls.Add(Me.chkMiercoles)
        Me.grpbDias.Controls.Add(Me.chkMartes)
        Me.grpbDias.Controls.Add(Me.chkLunes)
        Me.grpbDias.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grpbDias.Location = New System.Drawing.Point(35, 133)
        Me.grpbDias.Name = "grpbDias"
        Me.grpbDias.Size = New System.Drawing.Size(546, 58)
        Me.grpbDias.TabIndex = 27
        Me.grpbDias.TabStop = False
        Me.grpbDias.Text = "Dias que aplica"
        '
        'chkLunes
        '
        Me.chkLunes.Location = New System.Drawing.Point(8, 22)
        Me.chkLunes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkLunes.Name = "chkLunes"
        Me.chkLunes.Size = New System.Drawing.Size(71, 23)
        Me.chkLunes.TabIndex = 21
        Me.chkLunes.Text = "Lunes"
        '
        'chkMartes
        '
        Me.chkMartes.Location = New System.Drawing.Point(75, 22)
        Me.chkMartes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMartes.Name = "chkMartes"
        Me.chkMartes.Size = New System.Drawing.Size(73, 23)
        Me.chkMartes.TabIndex = 22
        Me.chkMartes.Text = "Martes"
        '
        'chkJueves
        '
        Me.chkJueves.Location = New System.Drawing.Point(238, 22)
        Me.chkJueves.Margin = New System.Windows.Forms.Padding(4)
        Me.chkJueves.Name = "chkJueves"
        Me.chkJueves.Size = New System.Drawing.Size(69, 23)
        Me.chkJueves.TabIndex = 24
        Me.chkJueves.Text = "Jueves"
        '
        'chkMiercoles
        '
        Me.chkMiercoles.Location = New System.Drawing.Point(153, 22)
        Me.chkMiercoles.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMiercoles.Name = "chkMiercoles"
        Me.chkMiercoles.Size = New System.Drawing.Size(86, 23)
        Me.chkMiercoles.TabIndex = 23
        Me.chkMiercoles.Text = "Miercoles"
        '
        'chkDomingo
        '
        Me.chkDomingo.Location = New System.Drawing.Point(460, 22)
        Me.chkDomingo.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDomingo.Name = "chkDomingo"
        Me.chkDomingo.Size = New System.Drawing.Size(73, 23)
        Me.chkDomingo.TabIndex = 27
        Me.chkDomingo.Text = "Domingo"
        '
        'chkSabado
        '
        Me.chkSabado.Location = New System.Drawing.Point(388, 22)
        Me.chkSabado.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSabado.Name = "chkSabado"
        Me.chkSabado.Size = New System.Drawing.Size(65, 23)
        Me.chkSabado.TabIndex = 26
        Me.chkSabado.Text = "Sabado"
        '
        'chkViernes
        '
        Me.chkViernes.Location = New System.Drawing.Point(315, 22)
        Me.chkViernes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkViernes.Name = "chkViernes"
        Me.chkViernes.Size = New System.Drawing.Size(73, 23)
        Me.chkViernes.TabIndex = 25
        Me.chkViernes.Text = "Viernes"
        '
        'formNovedades
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(1313, 673)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.panelDatos)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "formNovedades"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ABM de Novedades"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelDatos.ResumeLayout(False)
        Me.panelDatos.PerformLayout()
        Me.panelPersonas.ResumeLayout(False)
        Me.panelPersonas.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.grpbDias.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents panelDatos As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents MenuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmNueva As ToolStripMenuItem
    Friend WithEvents tsmEditar As ToolStripMenuItem
    Friend WithEvents tsmBorrar As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents lvNovedades As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents cbBuscar As ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents txtDato As ToolStripTextBox
    Friend WithEvents btnBuscar As ToolStripButton
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents optPersonas As RadioButton
    Friend WithEvents optEmpresa As RadioButton
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbTipo As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtDescripcion As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtID As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents panelPersonas As Panel
    Friend WithEvents ToolStrip4 As ToolStrip
    Friend WithEvents ToolStripLabel5 As ToolStripLabel
    Friend WithEvents lvNovedadPersonas As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents btnBuscarPersonas As ToolStripButton
    Friend WithEvents lblJustificacion As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblHorario As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbJustificacion As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbHorario As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cmNueva As ToolStripMenuItem
    Friend WithEvents cmEditar As ToolStripMenuItem
    Friend WithEvents cmBorrar As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents cmGrabar As ToolStripMenuItem
    Friend WithEvents cmCancelar As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnBorrarPersona As ToolStripButton
    Friend WithEvents lblTodas As ToolStripLabel
    Friend WithEvents lblNinguna As ToolStripLabel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents btnCancelar As ToolStripButton
    Friend WithEvents ckFeriadoPagaNormales As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ckFeriadoPagaExtras As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btnGrabar As ToolStripButton
    Friend WithEvents btnBorrar As ToolStripButton
    Friend WithEvents btnNueva As ToolStripButton
    Friend WithEvents brnSalir As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsmGrabar As ToolStripMenuItem
    Friend WithEvents tsmCancelar As ToolStripMenuItem
    Friend WithEvents lblTodasNov As ToolStripLabel
    Friend WithEvents lblNingunaNov As ToolStripLabel
    Friend WithEvents chkCruceDia As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents dtpHasta As DateTimePicker
    Friend WithEvents dtpDesde As DateTimePicker
    Friend WithEvents grpbDias As GroupBox
    Friend WithEvents chkDomingo As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkSabado As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkViernes As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkJueves As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkMiercoles As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkMartes As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkLunes As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
