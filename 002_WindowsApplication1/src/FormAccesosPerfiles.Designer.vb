<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAccesosPerfiles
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
        Me.panelListaPerfiles = New System.Windows.Forms.Panel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.btbBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cbBuscarPor = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.txtBuscar = New System.Windows.Forms.ToolStripTextBox()
        Me.lvPerfiles = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.panelEdicion = New System.Windows.Forms.Panel()
        Me.txtID = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpDias = New System.Windows.Forms.GroupBox()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.cbAccesos = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblAccesos = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.lvHorarios = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvPerfil = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.txtDescripcion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.panelBusquedaPesona = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AplicarRegistradoresDelAccesoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsignarHorarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarHorarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelListaPerfiles.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelEdicion.SuspendLayout()
        Me.grpDias.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.panelBusquedaPesona.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelListaPerfiles
        '
        Me.panelListaPerfiles.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelListaPerfiles.Controls.Add(Me.ToolStrip4)
        Me.panelListaPerfiles.Controls.Add(Me.ToolStrip1)
        Me.panelListaPerfiles.Controls.Add(Me.lvPerfiles)
        Me.panelListaPerfiles.Location = New System.Drawing.Point(16, 33)
        Me.panelListaPerfiles.Margin = New System.Windows.Forms.Padding(4)
        Me.panelListaPerfiles.Name = "panelListaPerfiles"
        Me.panelListaPerfiles.Size = New System.Drawing.Size(483, 512)
        Me.panelListaPerfiles.TabIndex = 7
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btbBuscar, Me.ToolStripSeparator5, Me.ToolStripLabel4, Me.ToolStripSeparator9, Me.ToolStripLabel5})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 32)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(483, 27)
        Me.ToolStrip4.TabIndex = 2
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'btbBuscar
        '
        Me.btbBuscar.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btbBuscar.Image = My.Resources.Resources.buscar
        Me.btbBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btbBuscar.Name = "btbBuscar"
        Me.btbBuscar.Size = New System.Drawing.Size(76, 24)
        Me.btbBuscar.Text = "Buscar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.IsLink = True
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(49, 24)
        Me.ToolStripLabel4.Text = "Todos"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.IsLink = True
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(66, 24)
        Me.ToolStripLabel5.Text = "Ninguno"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cbBuscarPor, Me.ToolStripSeparator7, Me.ToolStripLabel3, Me.txtBuscar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(483, 32)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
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
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(132, 27)
        '
        'lvPerfiles
        '
        '
        '
        '
        Me.lvPerfiles.Border.Class = "ListViewBorder"
        Me.lvPerfiles.CheckBoxes = True
        Me.lvPerfiles.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lvPerfiles.FullRowSelect = True
        Me.lvPerfiles.Location = New System.Drawing.Point(0, 65)
        Me.lvPerfiles.Margin = New System.Windows.Forms.Padding(4)
        Me.lvPerfiles.Name = "lvPerfiles"
        Me.lvPerfiles.Size = New System.Drawing.Size(479, 443)
        Me.lvPerfiles.TabIndex = 0
        Me.lvPerfiles.UseCompatibleStateImageBehavior = False
        Me.lvPerfiles.View = System.Windows.Forms.View.Details
        '
        'panelEdicion
        '
        Me.panelEdicion.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelEdicion.Controls.Add(Me.txtID)
        Me.panelEdicion.Controls.Add(Me.Label1)
        Me.panelEdicion.Controls.Add(Me.grpDias)
        Me.panelEdicion.Controls.Add(Me.ToolStrip2)
        Me.panelEdicion.Controls.Add(Me.txtDescripcion)
        Me.panelEdicion.Controls.Add(Me.lblDescripcion)
        Me.panelEdicion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.panelEdicion.Location = New System.Drawing.Point(507, 26)
        Me.panelEdicion.Margin = New System.Windows.Forms.Padding(4)
        Me.panelEdicion.Name = "panelEdicion"
        Me.panelEdicion.Size = New System.Drawing.Size(739, 519)
        Me.panelEdicion.TabIndex = 8
        '
        'txtID
        '
        '
        '
        '
        Me.txtID.Border.Class = "TextBoxBorder"
        Me.txtID.Enabled = False
        Me.txtID.Location = New System.Drawing.Point(117, 73)
        Me.txtID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(81, 22)
        Me.txtID.TabIndex = 41
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(80, 79)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 17)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "ID"
        '
        'grpDias
        '
        Me.grpDias.Controls.Add(Me.ButtonX3)
        Me.grpDias.Controls.Add(Me.cbAccesos)
        Me.grpDias.Controls.Add(Me.lblAccesos)
        Me.grpDias.Controls.Add(Me.ButtonX2)
        Me.grpDias.Controls.Add(Me.ButtonX1)
        Me.grpDias.Controls.Add(Me.lvHorarios)
        Me.grpDias.Controls.Add(Me.lvPerfil)
        Me.grpDias.Controls.Add(Me.LabelX2)
        Me.grpDias.Controls.Add(Me.LabelX1)
        Me.grpDias.Location = New System.Drawing.Point(13, 149)
        Me.grpDias.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDias.Name = "grpDias"
        Me.grpDias.Padding = New System.Windows.Forms.Padding(4)
        Me.grpDias.Size = New System.Drawing.Size(712, 366)
        Me.grpDias.TabIndex = 39
        Me.grpDias.TabStop = False
        Me.grpDias.Text = "Asignacion de horarios al perfil"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(478, 23)
        Me.ButtonX3.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(100, 28)
        Me.ButtonX3.TabIndex = 47
        Me.ButtonX3.Text = "Aplicar"
        '
        'cbAccesos
        '
        Me.cbAccesos.DisplayMember = "Text"
        Me.cbAccesos.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbAccesos.FormattingEnabled = True
        Me.cbAccesos.ItemHeight = 14
        Me.cbAccesos.Location = New System.Drawing.Point(180, 27)
        Me.cbAccesos.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAccesos.Name = "cbAccesos"
        Me.cbAccesos.Size = New System.Drawing.Size(268, 20)
        Me.cbAccesos.TabIndex = 46
        '
        'lblAccesos
        '
        Me.lblAccesos.AutoSize = True
        Me.lblAccesos.Location = New System.Drawing.Point(19, 33)
        Me.lblAccesos.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAccesos.Name = "lblAccesos"
        Me.lblAccesos.Size = New System.Drawing.Size(126, 17)
        Me.lblAccesos.TabIndex = 45
        Me.lblAccesos.Text = "Seleccione el Acceso"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(395, 126)
        Me.ButtonX2.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(40, 42)
        Me.ButtonX2.TabIndex = 44
        Me.ButtonX2.Text = "<<"
        Me.ButtonX2.Tooltip = "Asigna horario seleccionado"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(395, 190)
        Me.ButtonX1.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(41, 41)
        Me.ButtonX1.TabIndex = 43
        Me.ButtonX1.Text = "--"
        Me.ButtonX1.Tooltip = "Elimina horario asignado del equipo seleccionado"
        '
        'lvHorarios
        '
        '
        '
        '
        Me.lvHorarios.AllowDrop = True
        Me.lvHorarios.BackColor = System.Drawing.Color.FloralWhite
        Me.lvHorarios.Border.Class = "ListViewBorder"
        Me.lvHorarios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvHorarios.FullRowSelect = True
        Me.lvHorarios.Location = New System.Drawing.Point(446, 92)
        Me.lvHorarios.Margin = New System.Windows.Forms.Padding(4)
        Me.lvHorarios.MultiSelect = False
        Me.lvHorarios.Name = "lvHorarios"
        Me.lvHorarios.Size = New System.Drawing.Size(249, 262)
        Me.lvHorarios.TabIndex = 42
        Me.lvHorarios.UseCompatibleStateImageBehavior = False
        Me.lvHorarios.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Codigo"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Descripcion"
        Me.ColumnHeader4.Width = 126
        '
        'lvPerfil
        '
        '
        '
        '
        Me.lvPerfil.AllowDrop = True
        Me.lvPerfil.BackColor = System.Drawing.Color.FloralWhite
        Me.lvPerfil.Border.Class = "ListViewBorder"
        Me.lvPerfil.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader5})
        Me.lvPerfil.FullRowSelect = True
        Me.lvPerfil.Location = New System.Drawing.Point(14, 92)
        Me.lvPerfil.Margin = New System.Windows.Forms.Padding(4)
        Me.lvPerfil.MultiSelect = False
        Me.lvPerfil.Name = "lvPerfil"
        Me.lvPerfil.Size = New System.Drawing.Size(373, 262)
        Me.lvPerfil.TabIndex = 41
        Me.lvPerfil.UseCompatibleStateImageBehavior = False
        Me.lvPerfil.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Registrador"
        Me.ColumnHeader1.Width = 130
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Hor. 1"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Hor. 2"
        Me.ColumnHeader5.Width = 80
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(447, 66)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(120, 17)
        Me.LabelX2.TabIndex = 40
        Me.LabelX2.Text = "Horarios disponibles"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(19, 68)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(188, 17)
        Me.LabelX1.TabIndex = 39
        Me.LabelX1.Text = "Detalle Registradores y horarios"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(739, 25)
        Me.ToolStrip2.TabIndex = 29
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(110, 22)
        Me.ToolStripLabel6.Text = "Datos del Perfil"
        '
        'txtDescripcion
        '
        '
        '
        '
        Me.txtDescripcion.Border.Class = "TextBoxBorder"
        Me.txtDescripcion.Location = New System.Drawing.Point(117, 103)
        Me.txtDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(241, 22)
        Me.txtDescripcion.TabIndex = 5
        '
        'lblDescripcion
        '
        Me.lblDescripcion.AutoSize = True
        Me.lblDescripcion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDescripcion.Location = New System.Drawing.Point(24, 106)
        Me.lblDescripcion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(82, 17)
        Me.lblDescripcion.TabIndex = 1
        Me.lblDescripcion.Text = "Descripcion"
        '
        'panelBusquedaPesona
        '
        Me.panelBusquedaPesona.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelBusquedaPesona.Controls.Add(Me.ToolStrip3)
        Me.panelBusquedaPesona.Location = New System.Drawing.Point(16, 551)
        Me.panelBusquedaPesona.Margin = New System.Windows.Forms.Padding(4)
        Me.panelBusquedaPesona.Name = "panelBusquedaPesona"
        Me.panelBusquedaPesona.Size = New System.Drawing.Size(1230, 80)
        Me.panelBusquedaPesona.TabIndex = 9
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.btnNuevo, Me.ToolStripSeparator2, Me.btnGrabar, Me.ToolStripSeparator3, Me.btnCancelar, Me.btnBorrar, Me.ToolStripSeparator4, Me.ToolStripButton1})
        Me.ToolStrip3.Location = New System.Drawing.Point(481, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(713, 80)
        Me.ToolStrip3.TabIndex = 0
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 80)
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
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1255, 28)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmEditar, Me.tsmBorrar, Me.ToolStripMenuItem1, Me.tsmGrabar, Me.tsmCancelar, Me.ToolStripMenuItem3, Me.tsmSalir})
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(58, 24)
        Me.MenuToolStripMenuItem.Text = "Menu"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.Size = New System.Drawing.Size(141, 26)
        Me.tsmNuevo.Text = "Nuevo"
        '
        'tsmEditar
        '
        Me.tsmEditar.Name = "tsmEditar"
        Me.tsmEditar.Size = New System.Drawing.Size(141, 26)
        Me.tsmEditar.Text = "Editar"
        '
        'tsmBorrar
        '
        Me.tsmBorrar.Name = "tsmBorrar"
        Me.tsmBorrar.Size = New System.Drawing.Size(141, 26)
        Me.tsmBorrar.Text = "Borrar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(138, 6)
        '
        'tsmGrabar
        '
        Me.tsmGrabar.Name = "tsmGrabar"
        Me.tsmGrabar.Size = New System.Drawing.Size(141, 26)
        Me.tsmGrabar.Text = "Grabar"
        '
        'tsmCancelar
        '
        Me.tsmCancelar.Name = "tsmCancelar"
        Me.tsmCancelar.Size = New System.Drawing.Size(141, 26)
        Me.tsmCancelar.Text = "Cancelar"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(138, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(141, 26)
        Me.tsmSalir.Text = "Salr"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmNuevo, Me.cmEditar, Me.cmBorrar, Me.ToolStripMenuItem2, Me.cmGrabar, Me.cmCancelar, Me.ToolStripMenuItem5, Me.AplicarRegistradoresDelAccesoToolStripMenuItem, Me.ToolStripMenuItem4, Me.AsignarHorarioToolStripMenuItem, Me.EliminarHorarioToolStripMenuItem, Me.ToolStripMenuItem6, Me.cmSalir})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(291, 244)
        '
        'cmNuevo
        '
        Me.cmNuevo.Name = "cmNuevo"
        Me.cmNuevo.Size = New System.Drawing.Size(290, 24)
        Me.cmNuevo.Text = "Nuevo"
        '
        'cmEditar
        '
        Me.cmEditar.Name = "cmEditar"
        Me.cmEditar.Size = New System.Drawing.Size(290, 24)
        Me.cmEditar.Text = "Editar"
        '
        'cmBorrar
        '
        Me.cmBorrar.Name = "cmBorrar"
        Me.cmBorrar.Size = New System.Drawing.Size(290, 24)
        Me.cmBorrar.Text = "Borrar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(287, 6)
        '
        'cmGrabar
        '
        Me.cmGrabar.Name = "cmGrabar"
        Me.cmGrabar.Size = New System.Drawing.Size(290, 24)
        Me.cmGrabar.Text = "Grabar"
        '
        'cmCancelar
        '
        Me.cmCancelar.Name = "cmCancelar"
        Me.cmCancelar.Size = New System.Drawing.Size(290, 24)
        Me.cmCancelar.Text = "Cancelar"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(287, 6)
        '
        'AplicarRegistradoresDelAccesoToolStripMenuItem
        '
        Me.AplicarRegistradoresDelAccesoToolStripMenuItem.Name = "AplicarRegistradoresDelAccesoToolStripMenuItem"
        Me.AplicarRegistradoresDelAccesoToolStripMenuItem.Size = New System.Drawing.Size(290, 24)
        Me.AplicarRegistradoresDelAccesoToolStripMenuItem.Text = "Aplicar registradores del acceso"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(287, 6)
        '
        'AsignarHorarioToolStripMenuItem
        '
        Me.AsignarHorarioToolStripMenuItem.Name = "AsignarHorarioToolStripMenuItem"
        Me.AsignarHorarioToolStripMenuItem.Size = New System.Drawing.Size(290, 24)
        Me.AsignarHorarioToolStripMenuItem.Text = "Asignar horario"
        '
        'EliminarHorarioToolStripMenuItem
        '
        Me.EliminarHorarioToolStripMenuItem.Name = "EliminarHorarioToolStripMenuItem"
        Me.EliminarHorarioToolStripMenuItem.Size = New System.Drawing.Size(290, 24)
        Me.EliminarHorarioToolStripMenuItem.Text = "Eliminar Horario"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(287, 6)
        '
        'cmSalir
        '
        Me.cmSalir.Name = "cmSalir"
        Me.cmSalir.Size = New System.Drawing.Size(290, 24)
        Me.cmSalir.Text = "Salir"
        '
        'FormAccesosPerfiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1255, 636)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.panelBusquedaPesona)
        Me.Controls.Add(Me.panelEdicion)
        Me.Controls.Add(Me.panelListaPerfiles)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormAccesosPerfiles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ABM Perfiles de Accesos"
        Me.panelListaPerfiles.ResumeLayout(False)
        Me.panelListaPerfiles.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelEdicion.ResumeLayout(False)
        Me.panelEdicion.PerformLayout()
        Me.grpDias.ResumeLayout(False)
        Me.grpDias.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelBusquedaPesona.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents panelListaPerfiles As Panel
    Friend WithEvents ToolStrip4 As ToolStrip
    Friend WithEvents ToolStripLabel4 As ToolStripLabel
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripLabel5 As ToolStripLabel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents cbBuscarPor As ToolStripComboBox
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents txtBuscar As ToolStripTextBox
    Friend WithEvents lvPerfiles As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents panelEdicion As Panel
    Friend WithEvents grpDias As GroupBox
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lvHorarios As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents lvPerfil As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripLabel6 As ToolStripLabel
    Friend WithEvents txtDescripcion As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescripcion As Label
    Friend WithEvents panelBusquedaPesona As Panel
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnNuevo As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents btnGrabar As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents btnCancelar As ToolStripButton
    Friend WithEvents btnBorrar As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents cbAccesos As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblAccesos As DevComponents.DotNetBar.LabelX
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents MenuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmNuevo As ToolStripMenuItem
    Friend WithEvents tsmEditar As ToolStripMenuItem
    Friend WithEvents tsmBorrar As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents tsmGrabar As ToolStripMenuItem
    Friend WithEvents tsmCancelar As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents tsmSalir As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents cmNuevo As ToolStripMenuItem
    Friend WithEvents cmEditar As ToolStripMenuItem
    Friend WithEvents cmBorrar As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents cmGrabar As ToolStripMenuItem
    Friend WithEvents cmCancelar As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents cmSalir As ToolStripMenuItem
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtID As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label1 As Label
    Friend WithEvents btbBuscar As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents AplicarRegistradoresDelAccesoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents AsignarHorarioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EliminarHorarioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
End Class
