<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDownload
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDownload))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelBotonera = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnUpload = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrarPersona = New System.Windows.Forms.ToolStripButton()
        Me.btnNavegar = New System.Windows.Forms.ToolStripButton()
        Me.btnDescargar = New System.Windows.Forms.ToolStripButton()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.chkHuellas = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.PanelPersonasNuevas = New System.Windows.Forms.Panel()
        Me.tsPersonasNuevas = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.lvPersonasNuevas = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.Id_fichada = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Nombre_Display = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Tipo_persona = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Tarjeta = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Clave = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pin2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.huella = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panelRegistradores = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lvRegistradores = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Descripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panelParametros = New System.Windows.Forms.Panel()
        Me.lblInfoCantidadHuellas = New DevComponents.DotNetBar.LabelX()
        Me.cbCantidadHuellas = New System.Windows.Forms.ComboBox()
        Me.lblCantidadHuellas = New DevComponents.DotNetBar.LabelX()
        Me.chkBWViejos = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkSobreescribir = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkInformacion = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.panelEstado = New System.Windows.Forms.Panel()
        Me.lblConectado = New DevComponents.DotNetBar.LabelX()
        Me.lblReloj = New DevComponents.DotNetBar.LabelX()
        Me.lblLog = New DevComponents.DotNetBar.LabelX()
        Me.pbProgreso = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.lblEstado1 = New DevComponents.DotNetBar.LabelX()
        Me.lblEstado = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.dwnSBXPC = New AxSBXPCLib.AxSBXPC()
        Me.MenuStrip1.SuspendLayout()
        Me.panelBotonera.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.PanelPersonasNuevas.SuspendLayout()
        Me.tsPersonasNuevas.SuspendLayout()
        Me.panelRegistradores.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelParametros.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.panelEstado.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        CType(Me.dwnSBXPC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1176, 28)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(58, 24)
        Me.MenuToolStripMenuItem.Text = "Menu"
        '
        'panelBotonera
        '
        Me.panelBotonera.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelBotonera.Controls.Add(Me.dwnSBXPC)
        Me.panelBotonera.Controls.Add(Me.ToolStrip2)
        Me.panelBotonera.Location = New System.Drawing.Point(16, 497)
        Me.panelBotonera.Margin = New System.Windows.Forms.Padding(4)
        Me.panelBotonera.Name = "panelBotonera"
        Me.panelBotonera.Size = New System.Drawing.Size(1143, 97)
        Me.panelBotonera.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnUpload, Me.btnBorrarPersona, Me.btnNavegar, Me.btnDescargar, Me.btnSalir})
        Me.ToolStrip2.Location = New System.Drawing.Point(164, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(977, 97)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnUpload
        '
        Me.btnUpload.ForeColor = System.Drawing.Color.Navy
        Me.btnUpload.Image = My.Resources.Resources.exportar1
        Me.btnUpload.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnUpload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(166, 94)
        Me.btnUpload.Text = "Leer Pen Drive"
        '
        'btnBorrarPersona
        '
        Me.btnBorrarPersona.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBorrarPersona.Image = My.Resources.Resources.Borrar
        Me.btnBorrarPersona.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBorrarPersona.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrarPersona.Name = "btnBorrarPersona"
        Me.btnBorrarPersona.Size = New System.Drawing.Size(159, 94)
        Me.btnBorrarPersona.Text = "Borrar persona"
        '
        'btnNavegar
        '
        Me.btnNavegar.ForeColor = System.Drawing.Color.Navy
        Me.btnNavegar.Image = My.Resources.Resources.buscar3
        Me.btnNavegar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNavegar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNavegar.Name = "btnNavegar"
        Me.btnNavegar.Size = New System.Drawing.Size(214, 94)
        Me.btnNavegar.Text = "Navegar Registrador"
        '
        'btnDescargar
        '
        Me.btnDescargar.ForeColor = System.Drawing.Color.Navy
        Me.btnDescargar.Image = My.Resources.Resources.importar1
        Me.btnDescargar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDescargar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDescargar.Name = "btnDescargar"
        Me.btnDescargar.Size = New System.Drawing.Size(198, 94)
        Me.btnDescargar.Text = "Descargar Personas"
        '
        'btnSalir
        '
        Me.btnSalir.ForeColor = System.Drawing.Color.Navy
        Me.btnSalir.Image = My.Resources.Resources.salir11
        Me.btnSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(88, 94)
        Me.btnSalir.Text = "Salir"
        '
        'chkHuellas
        '
        Me.chkHuellas.AutoSize = True
        Me.chkHuellas.Location = New System.Drawing.Point(25, 44)
        Me.chkHuellas.Margin = New System.Windows.Forms.Padding(4)
        Me.chkHuellas.Name = "chkHuellas"
        Me.chkHuellas.Size = New System.Drawing.Size(155, 17)
        Me.chkHuellas.TabIndex = 1
        Me.chkHuellas.Text = "Descargar solo huellas"
        '
        'PanelPersonasNuevas
        '
        Me.PanelPersonasNuevas.Controls.Add(Me.tsPersonasNuevas)
        Me.PanelPersonasNuevas.Controls.Add(Me.lvPersonasNuevas)
        Me.PanelPersonasNuevas.Location = New System.Drawing.Point(659, 33)
        Me.PanelPersonasNuevas.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelPersonasNuevas.Name = "PanelPersonasNuevas"
        Me.PanelPersonasNuevas.Size = New System.Drawing.Size(504, 457)
        Me.PanelPersonasNuevas.TabIndex = 3
        '
        'tsPersonasNuevas
        '
        Me.tsPersonasNuevas.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.tsPersonasNuevas.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsPersonasNuevas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.ToolStripLabel4, Me.ToolStripSeparator3, Me.ToolStripLabel5, Me.ToolStripLabel8})
        Me.tsPersonasNuevas.Location = New System.Drawing.Point(0, 0)
        Me.tsPersonasNuevas.Name = "tsPersonasNuevas"
        Me.tsPersonasNuevas.Size = New System.Drawing.Size(504, 25)
        Me.tsPersonasNuevas.TabIndex = 1
        Me.tsPersonasNuevas.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripLabel2.Text = "Personas en registrador"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.IsLink = True
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(48, 22)
        Me.ToolStripLabel1.Text = "Todas"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.IsLink = True
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(57, 22)
        Me.ToolStripLabel4.Text = "Nuevas"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.IsLink = True
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(65, 22)
        Me.ToolStripLabel5.Text = "Ninguna"
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.IsLink = True
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(74, 22)
        Me.ToolStripLabel8.Text = "Existentes"
        '
        'lvPersonasNuevas
        '
        Me.lvPersonasNuevas.AllowColumnReorder = True
        Me.lvPersonasNuevas.Border.Class = "ListViewBorder"
        Me.lvPersonasNuevas.CheckBoxes = True
        Me.lvPersonasNuevas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Id_fichada, Me.Nombre_Display, Me.Tipo_persona, Me.Tarjeta, Me.Clave, Me.pin2, Me.huella})
        Me.lvPersonasNuevas.FullRowSelect = True
        Me.lvPersonasNuevas.Location = New System.Drawing.Point(4, 34)
        Me.lvPersonasNuevas.Margin = New System.Windows.Forms.Padding(4)
        Me.lvPersonasNuevas.Name = "lvPersonasNuevas"
        Me.lvPersonasNuevas.Size = New System.Drawing.Size(496, 422)
        Me.lvPersonasNuevas.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvPersonasNuevas.TabIndex = 0
        Me.lvPersonasNuevas.UseCompatibleStateImageBehavior = False
        Me.lvPersonasNuevas.View = System.Windows.Forms.View.Details
        '
        'Id_fichada
        '
        Me.Id_fichada.Text = "ID FIchada"
        Me.Id_fichada.Width = 80
        '
        'Nombre_Display
        '
        Me.Nombre_Display.Text = "Nombre Display"
        Me.Nombre_Display.Width = 110
        '
        'Tipo_persona
        '
        Me.Tipo_persona.Text = "Tipo persona"
        Me.Tipo_persona.Width = 88
        '
        'Tarjeta
        '
        Me.Tarjeta.Text = "Tarjeta"
        '
        'Clave
        '
        Me.Clave.Text = "."
        Me.Clave.Width = 1
        '
        'pin2
        '
        Me.pin2.Text = "Pin2"
        '
        'huella
        '
        Me.huella.Text = "Huella"
        '
        'panelRegistradores
        '
        Me.panelRegistradores.Controls.Add(Me.ToolStrip1)
        Me.panelRegistradores.Controls.Add(Me.lvRegistradores)
        Me.panelRegistradores.Location = New System.Drawing.Point(369, 33)
        Me.panelRegistradores.Margin = New System.Windows.Forms.Padding(4)
        Me.panelRegistradores.Name = "panelRegistradores"
        Me.panelRegistradores.Size = New System.Drawing.Size(281, 457)
        Me.panelRegistradores.TabIndex = 4
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(281, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(100, 22)
        Me.ToolStripLabel3.Text = "Registradores"
        '
        'lvRegistradores
        '
        Me.lvRegistradores.Border.Class = "ListViewBorder"
        Me.lvRegistradores.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Descripcion})
        Me.lvRegistradores.FullRowSelect = True
        Me.lvRegistradores.Location = New System.Drawing.Point(4, 34)
        Me.lvRegistradores.Margin = New System.Windows.Forms.Padding(4)
        Me.lvRegistradores.Name = "lvRegistradores"
        Me.lvRegistradores.Size = New System.Drawing.Size(273, 422)
        Me.lvRegistradores.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvRegistradores.TabIndex = 0
        Me.lvRegistradores.UseCompatibleStateImageBehavior = False
        Me.lvRegistradores.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        Me.ID.Text = "ID"
        Me.ID.Width = 36
        '
        'Descripcion
        '
        Me.Descripcion.Text = "Descripcion"
        Me.Descripcion.Width = 163
        '
        'panelParametros
        '
        Me.panelParametros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelParametros.Controls.Add(Me.lblInfoCantidadHuellas)
        Me.panelParametros.Controls.Add(Me.cbCantidadHuellas)
        Me.panelParametros.Controls.Add(Me.lblCantidadHuellas)
        Me.panelParametros.Controls.Add(Me.chkBWViejos)
        Me.panelParametros.Controls.Add(Me.GroupBox1)
        Me.panelParametros.Controls.Add(Me.chkInformacion)
        Me.panelParametros.Controls.Add(Me.chkHuellas)
        Me.panelParametros.Controls.Add(Me.ToolStrip3)
        Me.panelParametros.Location = New System.Drawing.Point(16, 33)
        Me.panelParametros.Margin = New System.Windows.Forms.Padding(4)
        Me.panelParametros.Name = "panelParametros"
        Me.panelParametros.Size = New System.Drawing.Size(345, 267)
        Me.panelParametros.TabIndex = 5
        '
        'lblInfoCantidadHuellas
        '
        Me.lblInfoCantidadHuellas.AutoSize = True
        Me.lblInfoCantidadHuellas.Enabled = False
        Me.lblInfoCantidadHuellas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoCantidadHuellas.ForeColor = System.Drawing.Color.DarkRed
        Me.lblInfoCantidadHuellas.Location = New System.Drawing.Point(56, 189)
        Me.lblInfoCantidadHuellas.Margin = New System.Windows.Forms.Padding(4)
        Me.lblInfoCantidadHuellas.Name = "lblInfoCantidadHuellas"
        Me.lblInfoCantidadHuellas.Size = New System.Drawing.Size(253, 19)
        Me.lblInfoCantidadHuellas.TabIndex = 9
        Me.lblInfoCantidadHuellas.Text = "0 (cero)  para bajar solo las posibles"
        '
        'cbCantidadHuellas
        '
        Me.cbCantidadHuellas.Enabled = False
        Me.cbCantidadHuellas.FormattingEnabled = True
        Me.cbCantidadHuellas.Location = New System.Drawing.Point(181, 164)
        Me.cbCantidadHuellas.Name = "cbCantidadHuellas"
        Me.cbCantidadHuellas.Size = New System.Drawing.Size(53, 24)
        Me.cbCantidadHuellas.TabIndex = 8
        '
        'lblCantidadHuellas
        '
        Me.lblCantidadHuellas.AutoSize = True
        Me.lblCantidadHuellas.Enabled = False
        Me.lblCantidadHuellas.Location = New System.Drawing.Point(26, 168)
        Me.lblCantidadHuellas.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCantidadHuellas.Name = "lblCantidadHuellas"
        Me.lblCantidadHuellas.Size = New System.Drawing.Size(117, 17)
        Me.lblCantidadHuellas.TabIndex = 7
        Me.lblCantidadHuellas.Text = "Cantidad de huellas"
        '
        'chkBWViejos
        '
        Me.chkBWViejos.AutoSize = True
        Me.chkBWViejos.Location = New System.Drawing.Point(25, 231)
        Me.chkBWViejos.Margin = New System.Windows.Forms.Padding(4)
        Me.chkBWViejos.Name = "chkBWViejos"
        Me.chkBWViejos.Size = New System.Drawing.Size(150, 17)
        Me.chkBWViejos.TabIndex = 5
        Me.chkBWViejos.Text = "Compatible viejos BW"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkSobreescribir)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(25, 94)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(280, 53)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Si la persona ya existe"
        '
        'chkSobreescribir
        '
        Me.chkSobreescribir.AutoSize = True
        Me.chkSobreescribir.Location = New System.Drawing.Point(31, 27)
        Me.chkSobreescribir.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSobreescribir.Name = "chkSobreescribir"
        Me.chkSobreescribir.Size = New System.Drawing.Size(137, 17)
        Me.chkSobreescribir.TabIndex = 3
        Me.chkSobreescribir.Text = "Sobrescribir huellas"
        '
        'chkInformacion
        '
        Me.chkInformacion.AutoSize = True
        Me.chkInformacion.Location = New System.Drawing.Point(25, 69)
        Me.chkInformacion.Margin = New System.Windows.Forms.Padding(4)
        Me.chkInformacion.Name = "chkInformacion"
        Me.chkInformacion.Size = New System.Drawing.Size(209, 17)
        Me.chkInformacion.TabIndex = 2
        Me.chkInformacion.Text = "Descargar huellas e informacion"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(343, 25)
        Me.ToolStrip3.TabIndex = 1
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(83, 22)
        Me.ToolStripLabel6.Text = "Parametros"
        '
        'panelEstado
        '
        Me.panelEstado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelEstado.Controls.Add(Me.lblConectado)
        Me.panelEstado.Controls.Add(Me.lblReloj)
        Me.panelEstado.Controls.Add(Me.lblLog)
        Me.panelEstado.Controls.Add(Me.pbProgreso)
        Me.panelEstado.Controls.Add(Me.lblEstado1)
        Me.panelEstado.Controls.Add(Me.lblEstado)
        Me.panelEstado.Controls.Add(Me.ToolStrip4)
        Me.panelEstado.Location = New System.Drawing.Point(17, 308)
        Me.panelEstado.Margin = New System.Windows.Forms.Padding(4)
        Me.panelEstado.Name = "panelEstado"
        Me.panelEstado.Size = New System.Drawing.Size(345, 181)
        Me.panelEstado.TabIndex = 6
        '
        'lblConectado
        '
        Me.lblConectado.AutoSize = True
        Me.lblConectado.ForeColor = System.Drawing.Color.DarkRed
        Me.lblConectado.Location = New System.Drawing.Point(19, 55)
        Me.lblConectado.Margin = New System.Windows.Forms.Padding(4)
        Me.lblConectado.Name = "lblConectado"
        Me.lblConectado.Size = New System.Drawing.Size(83, 17)
        Me.lblConectado.TabIndex = 8
        Me.lblConectado.Text = "No conectado"
        '
        'lblReloj
        '
        Me.lblReloj.AutoSize = True
        Me.lblReloj.Location = New System.Drawing.Point(19, 34)
        Me.lblReloj.Margin = New System.Windows.Forms.Padding(4)
        Me.lblReloj.Name = "lblReloj"
        Me.lblReloj.Size = New System.Drawing.Size(45, 17)
        Me.lblReloj.TabIndex = 6
        Me.lblReloj.Text = "lblReloj"
        '
        'lblLog
        '
        Me.lblLog.AutoSize = True
        Me.lblLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLog.ForeColor = System.Drawing.Color.Blue
        Me.lblLog.Location = New System.Drawing.Point(129, 153)
        Me.lblLog.Margin = New System.Windows.Forms.Padding(4)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Size = New System.Drawing.Size(46, 18)
        Me.lblLog.TabIndex = 5
        Me.lblLog.Text = "Ver log"
        Me.lblLog.Visible = False
        '
        'pbProgreso
        '
        Me.pbProgreso.Location = New System.Drawing.Point(19, 123)
        Me.pbProgreso.Margin = New System.Windows.Forms.Padding(4)
        Me.pbProgreso.Name = "pbProgreso"
        Me.pbProgreso.Size = New System.Drawing.Size(301, 25)
        Me.pbProgreso.TabIndex = 4
        Me.pbProgreso.TextVisible = True
        '
        'lblEstado1
        '
        Me.lblEstado1.AutoSize = True
        Me.lblEstado1.Location = New System.Drawing.Point(19, 97)
        Me.lblEstado1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEstado1.Name = "lblEstado1"
        Me.lblEstado1.Size = New System.Drawing.Size(63, 17)
        Me.lblEstado1.TabIndex = 3
        Me.lblEstado1.Text = "lblEstado1"
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = True
        Me.lblEstado.Location = New System.Drawing.Point(19, 76)
        Me.lblEstado.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(56, 17)
        Me.lblEstado.TabIndex = 2
        Me.lblEstado.Text = "lblEstado"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel7})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(343, 25)
        Me.ToolStrip4.TabIndex = 1
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(54, 22)
        Me.ToolStripLabel7.Text = "Estado"
        '
        'dwnSBXPC
        '
        Me.dwnSBXPC.Enabled = True
        Me.dwnSBXPC.Location = New System.Drawing.Point(56, 23)
        Me.dwnSBXPC.Name = "dwnSBXPC"
        Me.dwnSBXPC.OcxState = CType(resources.GetObject("dwnSBXPC.OcxState"), System.Windows.Forms.AxHost.State)
        Me.dwnSBXPC.Size = New System.Drawing.Size(76, 33)
        Me.dwnSBXPC.TabIndex = 34
        Me.dwnSBXPC.Visible = False
        '
        'FormDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1176, 597)
        Me.Controls.Add(Me.panelEstado)
        Me.Controls.Add(Me.panelParametros)
        Me.Controls.Add(Me.panelRegistradores)
        Me.Controls.Add(Me.PanelPersonasNuevas)
        Me.Controls.Add(Me.panelBotonera)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormDownload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Descarga de informacion y huellas de las personas desde los registradores del sis" & _
    "tema"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.panelBotonera.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.PanelPersonasNuevas.ResumeLayout(False)
        Me.PanelPersonasNuevas.PerformLayout()
        Me.tsPersonasNuevas.ResumeLayout(False)
        Me.tsPersonasNuevas.PerformLayout()
        Me.panelRegistradores.ResumeLayout(False)
        Me.panelRegistradores.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelParametros.ResumeLayout(False)
        Me.panelParametros.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.panelEstado.ResumeLayout(False)
        Me.panelEstado.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        CType(Me.dwnSBXPC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelBotonera As System.Windows.Forms.Panel
    Friend WithEvents PanelPersonasNuevas As System.Windows.Forms.Panel
    Friend WithEvents tsPersonasNuevas As System.Windows.Forms.ToolStrip
    Friend WithEvents lvPersonasNuevas As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents lvRegistradores As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents panelRegistradores As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNavegar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDescargar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Id_fichada As System.Windows.Forms.ColumnHeader
    Friend WithEvents Nombre_Display As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tipo_persona As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents Descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkHuellas As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btnUpload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents panelParametros As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents chkInformacion As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSobreescribir As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents panelEstado As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblEstado As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblEstado1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblLog As DevComponents.DotNetBar.LabelX
    Friend WithEvents pbProgreso As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents btnBorrarPersona As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblReloj As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblConectado As DevComponents.DotNetBar.LabelX
    Friend WithEvents Tarjeta As System.Windows.Forms.ColumnHeader
    Friend WithEvents Clave As System.Windows.Forms.ColumnHeader
    Friend WithEvents pin2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents huella As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkBWViejos As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ToolStripLabel8 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbCantidadHuellas As System.Windows.Forms.ComboBox
    Friend WithEvents lblCantidadHuellas As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblInfoCantidadHuellas As DevComponents.DotNetBar.LabelX
    Friend WithEvents dwnSBXPC As AxSBXPCLib.AxSBXPC
End Class
