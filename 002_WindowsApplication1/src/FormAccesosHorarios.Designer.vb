<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAccesosHorarios
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAccesosHorarios))
        Me.panelListaHorarios = New System.Windows.Forms.Panel()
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
        Me.lvHorarios = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.panelEdicion = New System.Windows.Forms.Panel()
        Me.grpDias = New System.Windows.Forms.GroupBox()
        Me.chkDomingo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblTodos = New DevComponents.DotNetBar.LabelX()
        Me.lblNinguno = New DevComponents.DotNetBar.LabelX()
        Me.chkSabado = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkViernes = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkJueves = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkMiercoles = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkMartes = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkLunes = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtHasta = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDesde = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDescripcion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCodigo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtIDHorario = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panelBusquedaPesona = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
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
        Me.cmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelListaHorarios.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.panelEdicion.SuspendLayout()
        Me.grpDias.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.panelBusquedaPesona.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelListaHorarios
        '
        Me.panelListaHorarios.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelListaHorarios.Controls.Add(Me.ToolStrip2)
        Me.panelListaHorarios.Controls.Add(Me.lvHorarios)
        Me.panelListaHorarios.Location = New System.Drawing.Point(16, 27)
        Me.panelListaHorarios.Margin = New System.Windows.Forms.Padding(4)
        Me.panelListaHorarios.Name = "panelListaHorarios"
        Me.panelListaHorarios.Size = New System.Drawing.Size(844, 519)
        Me.panelListaHorarios.TabIndex = 3
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cbBuscarPor, Me.ToolStripSeparator7, Me.ToolStripLabel3, Me.txtBuscar, Me.ToolStripSeparator6, Me.btnBuscar, Me.ToolStripSeparator8, Me.ToolStripLabel4, Me.ToolStripLabel5, Me.ToolStripSeparator5})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(844, 32)
        Me.ToolStrip2.TabIndex = 0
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline)
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel4.IsLink = True
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(48, 29)
        Me.ToolStripLabel4.Text = "Todas"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline)
        Me.ToolStripLabel5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel5.IsLink = True
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(65, 29)
        Me.ToolStripLabel5.Text = "Ninguna"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 32)
        '
        'lvHorarios
        '
        '
        '
        '
        Me.lvHorarios.Border.Class = "ListViewBorder"
        Me.lvHorarios.CheckBoxes = True
        Me.lvHorarios.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lvHorarios.FullRowSelect = True
        Me.lvHorarios.Location = New System.Drawing.Point(0, 34)
        Me.lvHorarios.Margin = New System.Windows.Forms.Padding(4)
        Me.lvHorarios.Name = "lvHorarios"
        Me.lvHorarios.Size = New System.Drawing.Size(843, 484)
        Me.lvHorarios.TabIndex = 0
        Me.lvHorarios.UseCompatibleStateImageBehavior = False
        Me.lvHorarios.View = System.Windows.Forms.View.Details
        '
        'panelEdicion
        '
        Me.panelEdicion.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelEdicion.Controls.Add(Me.grpDias)
        Me.panelEdicion.Controls.Add(Me.Label12)
        Me.panelEdicion.Controls.Add(Me.ToolStrip3)
        Me.panelEdicion.Controls.Add(Me.Label9)
        Me.panelEdicion.Controls.Add(Me.txtHasta)
        Me.panelEdicion.Controls.Add(Me.txtDesde)
        Me.panelEdicion.Controls.Add(Me.txtDescripcion)
        Me.panelEdicion.Controls.Add(Me.txtCodigo)
        Me.panelEdicion.Controls.Add(Me.txtIDHorario)
        Me.panelEdicion.Controls.Add(Me.Label3)
        Me.panelEdicion.Controls.Add(Me.Label2)
        Me.panelEdicion.Controls.Add(Me.Label1)
        Me.panelEdicion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.panelEdicion.Location = New System.Drawing.Point(868, 27)
        Me.panelEdicion.Margin = New System.Windows.Forms.Padding(4)
        Me.panelEdicion.Name = "panelEdicion"
        Me.panelEdicion.Size = New System.Drawing.Size(393, 519)
        Me.panelEdicion.TabIndex = 4
        '
        'grpDias
        '
        Me.grpDias.Controls.Add(Me.chkDomingo)
        Me.grpDias.Controls.Add(Me.lblTodos)
        Me.grpDias.Controls.Add(Me.lblNinguno)
        Me.grpDias.Controls.Add(Me.chkSabado)
        Me.grpDias.Controls.Add(Me.chkViernes)
        Me.grpDias.Controls.Add(Me.chkJueves)
        Me.grpDias.Controls.Add(Me.chkMiercoles)
        Me.grpDias.Controls.Add(Me.chkMartes)
        Me.grpDias.Controls.Add(Me.chkLunes)
        Me.grpDias.Location = New System.Drawing.Point(101, 224)
        Me.grpDias.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDias.Name = "grpDias"
        Me.grpDias.Padding = New System.Windows.Forms.Padding(4)
        Me.grpDias.Size = New System.Drawing.Size(171, 268)
        Me.grpDias.TabIndex = 39
        Me.grpDias.TabStop = False
        Me.grpDias.Text = "Dias"
        '
        'chkDomingo
        '
        Me.chkDomingo.Location = New System.Drawing.Point(36, 182)
        Me.chkDomingo.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDomingo.Name = "chkDomingo"
        Me.chkDomingo.Size = New System.Drawing.Size(108, 17)
        Me.chkDomingo.TabIndex = 6
        Me.chkDomingo.Text = "Domingo"
        '
        'lblTodos
        '
        Me.lblTodos.AutoSize = True
        Me.lblTodos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline)
        Me.lblTodos.ForeColor = System.Drawing.Color.Blue
        Me.lblTodos.Location = New System.Drawing.Point(36, 228)
        Me.lblTodos.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTodos.Name = "lblTodos"
        Me.lblTodos.Size = New System.Drawing.Size(41, 18)
        Me.lblTodos.TabIndex = 37
        Me.lblTodos.Text = "Todos"
        '
        'lblNinguno
        '
        Me.lblNinguno.AutoSize = True
        Me.lblNinguno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNinguno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline)
        Me.lblNinguno.ForeColor = System.Drawing.Color.Blue
        Me.lblNinguno.Location = New System.Drawing.Point(88, 228)
        Me.lblNinguno.Margin = New System.Windows.Forms.Padding(4)
        Me.lblNinguno.Name = "lblNinguno"
        Me.lblNinguno.Size = New System.Drawing.Size(54, 18)
        Me.lblNinguno.TabIndex = 38
        Me.lblNinguno.Text = "Ninguno"
        '
        'chkSabado
        '
        Me.chkSabado.Location = New System.Drawing.Point(36, 156)
        Me.chkSabado.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSabado.Name = "chkSabado"
        Me.chkSabado.Size = New System.Drawing.Size(100, 18)
        Me.chkSabado.TabIndex = 5
        Me.chkSabado.Text = "Sabado"
        '
        'chkViernes
        '
        Me.chkViernes.Location = New System.Drawing.Point(36, 132)
        Me.chkViernes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkViernes.Name = "chkViernes"
        Me.chkViernes.Size = New System.Drawing.Size(108, 17)
        Me.chkViernes.TabIndex = 4
        Me.chkViernes.Text = "Viernes"
        '
        'chkJueves
        '
        Me.chkJueves.Location = New System.Drawing.Point(36, 107)
        Me.chkJueves.Margin = New System.Windows.Forms.Padding(4)
        Me.chkJueves.Name = "chkJueves"
        Me.chkJueves.Size = New System.Drawing.Size(100, 18)
        Me.chkJueves.TabIndex = 3
        Me.chkJueves.Text = "Jueves"
        '
        'chkMiercoles
        '
        Me.chkMiercoles.Location = New System.Drawing.Point(36, 82)
        Me.chkMiercoles.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMiercoles.Name = "chkMiercoles"
        Me.chkMiercoles.Size = New System.Drawing.Size(108, 17)
        Me.chkMiercoles.TabIndex = 2
        Me.chkMiercoles.Text = "Miercoles"
        '
        'chkMartes
        '
        Me.chkMartes.Location = New System.Drawing.Point(36, 57)
        Me.chkMartes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMartes.Name = "chkMartes"
        Me.chkMartes.Size = New System.Drawing.Size(100, 18)
        Me.chkMartes.TabIndex = 1
        Me.chkMartes.Text = "Martes"
        '
        'chkLunes
        '
        Me.chkLunes.Location = New System.Drawing.Point(36, 32)
        Me.chkLunes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkLunes.Name = "chkLunes"
        Me.chkLunes.Size = New System.Drawing.Size(108, 17)
        Me.chkLunes.TabIndex = 0
        Me.chkLunes.Text = "Lunes"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(44, 118)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 17)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "Descripcion"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(393, 25)
        Me.ToolStrip3.TabIndex = 29
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripLabel6.Text = "Datos del horario"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(75, 91)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 17)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Codigo"
        '
        'txtHasta
        '
        '
        '
        '
        Me.txtHasta.Border.Class = "TextBoxBorder"
        Me.txtHasta.Location = New System.Drawing.Point(140, 181)
        Me.txtHasta.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHasta.Name = "txtHasta"
        Me.txtHasta.Size = New System.Drawing.Size(68, 22)
        Me.txtHasta.TabIndex = 7
        Me.txtHasta.Text = "__:__"
        '
        'txtDesde
        '
        '
        '
        '
        Me.txtDesde.Border.Class = "TextBoxBorder"
        Me.txtDesde.Location = New System.Drawing.Point(140, 150)
        Me.txtDesde.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDesde.Name = "txtDesde"
        Me.txtDesde.Size = New System.Drawing.Size(68, 22)
        Me.txtDesde.TabIndex = 6
        Me.txtDesde.Text = "__:__"
        '
        'txtDescripcion
        '
        '
        '
        '
        Me.txtDescripcion.Border.Class = "TextBoxBorder"
        Me.txtDescripcion.Location = New System.Drawing.Point(140, 119)
        Me.txtDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(168, 22)
        Me.txtDescripcion.TabIndex = 5
        '
        'txtCodigo
        '
        '
        '
        '
        Me.txtCodigo.Border.Class = "TextBoxBorder"
        Me.txtCodigo.Location = New System.Drawing.Point(139, 86)
        Me.txtCodigo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(168, 22)
        Me.txtCodigo.TabIndex = 4
        '
        'txtIDHorario
        '
        '
        '
        '
        Me.txtIDHorario.Border.Class = "TextBoxBorder"
        Me.txtIDHorario.Enabled = False
        Me.txtIDHorario.Location = New System.Drawing.Point(140, 54)
        Me.txtIDHorario.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIDHorario.Name = "txtIDHorario"
        Me.txtIDHorario.Size = New System.Drawing.Size(168, 22)
        Me.txtIDHorario.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(49, 183)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Hora hasta"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(47, 149)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Hora desde"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(59, 63)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Id Horario"
        '
        'panelBusquedaPesona
        '
        Me.panelBusquedaPesona.BackColor = System.Drawing.SystemColors.ControlLight
        Me.panelBusquedaPesona.Controls.Add(Me.ToolStrip1)
        Me.panelBusquedaPesona.Location = New System.Drawing.Point(16, 554)
        Me.panelBusquedaPesona.Margin = New System.Windows.Forms.Padding(4)
        Me.panelBusquedaPesona.Name = "panelBusquedaPesona"
        Me.panelBusquedaPesona.Size = New System.Drawing.Size(1245, 80)
        Me.panelBusquedaPesona.TabIndex = 5
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.btnNuevo, Me.ToolStripSeparator2, Me.btnGrabar, Me.ToolStripSeparator3, Me.btnCancelar, Me.btnBorrar, Me.ToolStripSeparator4, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(527, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(713, 80)
        Me.ToolStrip1.TabIndex = 0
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
        Me.MenuStrip1.Size = New System.Drawing.Size(1268, 28)
        Me.MenuStrip1.TabIndex = 6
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
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmNuevo, Me.cmEditar, Me.cmBorrar, Me.ToolStripMenuItem2, Me.cmGrabar, Me.cmCancelar, Me.ToolStripMenuItem5, Me.cmSalir})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(136, 160)
        '
        'cmNuevo
        '
        Me.cmNuevo.Name = "cmNuevo"
        Me.cmNuevo.Size = New System.Drawing.Size(135, 24)
        Me.cmNuevo.Text = "Nuevo"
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
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(132, 6)
        '
        'cmSalir
        '
        Me.cmSalir.Name = "cmSalir"
        Me.cmSalir.Size = New System.Drawing.Size(135, 24)
        Me.cmSalir.Text = "Salir"
        '
        'FormAccesosHorarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1268, 649)
        Me.Controls.Add(Me.panelBusquedaPesona)
        Me.Controls.Add(Me.panelListaHorarios)
        Me.Controls.Add(Me.panelEdicion)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormAccesosHorarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ABM Horarios de control de accesos"
        Me.panelListaHorarios.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelEdicion.ResumeLayout(False)
        Me.panelEdicion.PerformLayout()
        Me.grpDias.ResumeLayout(False)
        Me.grpDias.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.panelBusquedaPesona.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelListaHorarios As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbBuscarPor As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtBuscar As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lvHorarios As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents panelEdicion As System.Windows.Forms.Panel
    Friend WithEvents lblNinguno As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTodos As DevComponents.DotNetBar.LabelX
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtHasta As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtDesde As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtDescripcion As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtCodigo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtIDHorario As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpDias As System.Windows.Forms.GroupBox
    Friend WithEvents chkDomingo As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkSabado As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkViernes As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkJueves As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkMiercoles As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkMartes As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkLunes As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents panelBusquedaPesona As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnGrabar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBorrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBorrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGrabar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCancelar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmBorrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmGrabar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCancelar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmSalir As System.Windows.Forms.ToolStripMenuItem

End Class
