<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEstaciones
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
        Me.lvEstaciones = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnTodos = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNinguno = New System.Windows.Forms.ToolStripLabel()
        Me.PanelDatos = New System.Windows.Forms.Panel()
        Me.txtID = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDescripcion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lvRegistradores = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cbRegistradores = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAgregar = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrarRegistradores = New System.Windows.Forms.ToolStripButton()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrar = New System.Windows.Forms.ToolStripButton()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctsmTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmNinguno = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelDatos.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lvEstaciones)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(12, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(521, 408)
        Me.Panel1.TabIndex = 0
        '
        'lvEstaciones
        '
        '
        '
        '
        Me.lvEstaciones.Border.Class = "ListViewBorder"
        Me.lvEstaciones.CheckBoxes = True
        Me.lvEstaciones.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvEstaciones.FullRowSelect = True
        Me.lvEstaciones.Location = New System.Drawing.Point(3, 28)
        Me.lvEstaciones.Name = "lvEstaciones"
        Me.lvEstaciones.Size = New System.Drawing.Size(515, 380)
        Me.lvEstaciones.TabIndex = 1
        Me.lvEstaciones.UseCompatibleStateImageBehavior = False
        Me.lvEstaciones.View = System.Windows.Forms.View.Details
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTodos, Me.ToolStripSeparator1, Me.btnNinguno})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(521, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnTodos
        '
        Me.btnTodos.IsLink = True
        Me.btnTodos.Name = "btnTodos"
        Me.btnTodos.Size = New System.Drawing.Size(39, 22)
        Me.btnTodos.Text = "Todas"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnNinguno
        '
        Me.btnNinguno.IsLink = True
        Me.btnNinguno.Name = "btnNinguno"
        Me.btnNinguno.Size = New System.Drawing.Size(53, 22)
        Me.btnNinguno.Text = "Ninguna"
        '
        'PanelDatos
        '
        Me.PanelDatos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDatos.Controls.Add(Me.txtID)
        Me.PanelDatos.Controls.Add(Me.txtDescripcion)
        Me.PanelDatos.Controls.Add(Me.Panel4)
        Me.PanelDatos.Controls.Add(Me.LabelX2)
        Me.PanelDatos.Controls.Add(Me.LabelX1)
        Me.PanelDatos.Controls.Add(Me.ToolStrip2)
        Me.PanelDatos.Location = New System.Drawing.Point(539, 27)
        Me.PanelDatos.Name = "PanelDatos"
        Me.PanelDatos.Size = New System.Drawing.Size(426, 408)
        Me.PanelDatos.TabIndex = 1
        '
        'txtID
        '
        '
        '
        '
        Me.txtID.Border.Class = "TextBoxBorder"
        Me.txtID.Enabled = False
        Me.txtID.Location = New System.Drawing.Point(171, 51)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(62, 20)
        Me.txtID.TabIndex = 9
        '
        'txtDescripcion
        '
        '
        '
        '
        Me.txtDescripcion.Border.Class = "TextBoxBorder"
        Me.txtDescripcion.Location = New System.Drawing.Point(171, 85)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(198, 20)
        Me.txtDescripcion.TabIndex = 8
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lvRegistradores)
        Me.Panel4.Controls.Add(Me.ToolStrip4)
        Me.Panel4.Location = New System.Drawing.Point(25, 147)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(370, 256)
        Me.Panel4.TabIndex = 5
        '
        'lvRegistradores
        '
        '
        '
        '
        Me.lvRegistradores.Border.Class = "ListViewBorder"
        Me.lvRegistradores.CheckBoxes = True
        Me.lvRegistradores.FullRowSelect = True
        Me.lvRegistradores.Location = New System.Drawing.Point(0, 28)
        Me.lvRegistradores.Name = "lvRegistradores"
        Me.lvRegistradores.Size = New System.Drawing.Size(370, 228)
        Me.lvRegistradores.TabIndex = 1
        Me.lvRegistradores.UseCompatibleStateImageBehavior = False
        Me.lvRegistradores.View = System.Windows.Forms.View.Details
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cbRegistradores, Me.ToolStripSeparator3, Me.btnAgregar, Me.btnBorrarRegistradores})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(370, 25)
        Me.ToolStrip4.TabIndex = 0
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(68, 22)
        Me.ToolStripLabel2.Text = "Disponibles"
        '
        'cbRegistradores
        '
        Me.cbRegistradores.Name = "cbRegistradores"
        Me.cbRegistradores.Size = New System.Drawing.Size(121, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnAgregar
        '
        Me.btnAgregar.Image = My.Resources.Resources.registrador
        Me.btnAgregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(69, 22)
        Me.btnAgregar.Text = "Agregar"
        '
        'btnBorrarRegistradores
        '
        Me.btnBorrarRegistradores.Image = My.Resources.Resources.borrar3
        Me.btnBorrarRegistradores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrarRegistradores.Name = "btnBorrarRegistradores"
        Me.btnBorrarRegistradores.Size = New System.Drawing.Size(70, 22)
        Me.btnBorrarRegistradores.Text = "Eliminar"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(30, 86)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(60, 15)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Descripcion"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(30, 56)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(13, 15)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "ID"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(424, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(112, 22)
        Me.ToolStripLabel1.Text = "Datos de la estacion"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ToolStrip3)
        Me.Panel3.Location = New System.Drawing.Point(12, 441)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(953, 60)
        Me.Panel3.TabIndex = 2
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevo, Me.btnGrabar, Me.btnCancelar, Me.btnBorrar, Me.btnSalir})
        Me.ToolStrip3.Location = New System.Drawing.Point(460, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(493, 60)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'btnNuevo
        '
        Me.btnNuevo.Image = My.Resources.Resources.nuevo1
        Me.btnNuevo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(93, 57)
        Me.btnNuevo.Text = "Nueva"
        '
        'btnGrabar
        '
        Me.btnGrabar.Image = My.Resources.Resources.grabar41
        Me.btnGrabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(103, 57)
        Me.btnGrabar.Text = "Grabar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Image = My.Resources.Resources.cancelar2
        Me.btnCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(92, 57)
        Me.btnCancelar.Text = "Cancelar"
        '
        'btnBorrar
        '
        Me.btnBorrar.Image = My.Resources.Resources.borrar3
        Me.btnBorrar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBorrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(90, 57)
        Me.btnBorrar.Text = "Borrar"
        '
        'btnSalir
        '
        Me.btnSalir.Image = My.Resources.Resources.salir11
        Me.btnSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(79, 57)
        Me.btnSalir.Text = "Salir"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(977, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmEditar, Me.tsmBorrar, Me.ToolStripMenuItem1, Me.tsmGrabar, Me.tsmCancelar, Me.ToolStripMenuItem2, Me.tsmSalir})
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.MenuToolStripMenuItem.Text = "Menu"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.Size = New System.Drawing.Size(152, 22)
        Me.tsmNuevo.Text = "Nueva"
        '
        'tsmEditar
        '
        Me.tsmEditar.Name = "tsmEditar"
        Me.tsmEditar.Size = New System.Drawing.Size(152, 22)
        Me.tsmEditar.Text = "Editar"
        '
        'tsmBorrar
        '
        Me.tsmBorrar.Name = "tsmBorrar"
        Me.tsmBorrar.Size = New System.Drawing.Size(152, 22)
        Me.tsmBorrar.Text = "Borrar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(117, 6)
        '
        'tsmGrabar
        '
        Me.tsmGrabar.Name = "tsmGrabar"
        Me.tsmGrabar.Size = New System.Drawing.Size(152, 22)
        Me.tsmGrabar.Text = "Grabar"
        '
        'tsmCancelar
        '
        Me.tsmCancelar.Name = "tsmCancelar"
        Me.tsmCancelar.Size = New System.Drawing.Size(152, 22)
        Me.tsmCancelar.Text = "Cancelar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(117, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(152, 22)
        Me.tsmSalir.Text = "Salir"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctsmNuevo, Me.ctsmEditar, Me.ctsmBorrar, Me.ToolStripMenuItem3, Me.ctsmGrabar, Me.ctsmCancelar, Me.ToolStripMenuItem5, Me.ctsmTodos, Me.ctsmNinguno})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(121, 170)
        '
        'ctsmNuevo
        '
        Me.ctsmNuevo.Name = "ctsmNuevo"
        Me.ctsmNuevo.Size = New System.Drawing.Size(152, 22)
        Me.ctsmNuevo.Text = "Nueva"
        '
        'ctsmEditar
        '
        Me.ctsmEditar.Name = "ctsmEditar"
        Me.ctsmEditar.Size = New System.Drawing.Size(152, 22)
        Me.ctsmEditar.Text = "Editar"
        '
        'ctsmBorrar
        '
        Me.ctsmBorrar.Name = "ctsmBorrar"
        Me.ctsmBorrar.Size = New System.Drawing.Size(152, 22)
        Me.ctsmBorrar.Text = "Borrar"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(117, 6)
        '
        'ctsmGrabar
        '
        Me.ctsmGrabar.Name = "ctsmGrabar"
        Me.ctsmGrabar.Size = New System.Drawing.Size(152, 22)
        Me.ctsmGrabar.Text = "Grabar"
        '
        'ctsmCancelar
        '
        Me.ctsmCancelar.Name = "ctsmCancelar"
        Me.ctsmCancelar.Size = New System.Drawing.Size(152, 22)
        Me.ctsmCancelar.Text = "Cancelar"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(117, 6)
        '
        'ctsmTodos
        '
        Me.ctsmTodos.Name = "ctsmTodos"
        Me.ctsmTodos.Size = New System.Drawing.Size(152, 22)
        Me.ctsmTodos.Text = "Todas"
        '
        'ctsmNinguno
        '
        Me.ctsmNinguno.Name = "ctsmNinguno"
        Me.ctsmNinguno.Size = New System.Drawing.Size(152, 22)
        Me.ctsmNinguno.Text = "Ninguna"
        '
        'FormEstaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(977, 513)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PanelDatos)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormEstaciones"
        Me.Text = "ABM Estaciones"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelDatos.ResumeLayout(False)
        Me.PanelDatos.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelDatos As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnTodos As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNinguno As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lvEstaciones As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtID As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtDescripcion As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lvRegistradores As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents btnAgregar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGrabar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBorrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBorrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGrabar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCancelar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmBorrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctsmGrabar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmCancelar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctsmTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmNinguno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbRegistradores As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBorrarRegistradores As System.Windows.Forms.ToolStripButton
End Class
