Partial Class formJornada
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblCodigo = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblDescripcion = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblOperacion = New System.Windows.Forms.ToolStripLabel()
        Me.grpDiasFijo = New System.Windows.Forms.GroupBox()
        Me.intDias = New DevComponents.Editors.IntegerInput()
        Me.chkViernes = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblNinguno = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.lblTodos = New DevComponents.DotNetBar.LabelX()
        Me.chkSabado = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkDomingo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkLunes = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkJueves = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkMartes = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkMiercoles = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grpCorrida = New System.Windows.Forms.GroupBox()
        Me.txtJCPauTiempo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJCExtS = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJCExtE = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJCPauS = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJCPauE = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJCS1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJCE1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.cbJCExtP = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbJCExtI = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbJCExtA = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.grpPartida = New System.Windows.Forms.GroupBox()
        Me.txtJPExS = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJPExE = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJPS2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJPE2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJPS1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJPE1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbJPExtP = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbJPExtI = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbJPExtA = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.grpFlexible = New System.Windows.Forms.GroupBox()
        Me.txtJFEntradaMinima = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.txtJFEntradaTope = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCambioDia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJFCantidad3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJFCantidad2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJFCantidad1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.cbJFConcepto3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbJFConcepto2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.cbJFConcepto1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.grpDiasFijo.SuspendLayout()
        CType(Me.intDias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCorrida.SuspendLayout()
        Me.grpPartida.SuspendLayout()
        Me.grpFlexible.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(16, 15)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(96, 306)
        Me.Panel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGrabar, Me.ToolStripSeparator1, Me.btnSalir, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(71, 306)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnGrabar
        '
        Me.btnGrabar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnGrabar.Image = My.Resources.Resources.grabar4
        Me.btnGrabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(68, 88)
        Me.btnGrabar.Text = "Grabar"
        Me.btnGrabar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(68, 6)
        '
        'btnSalir
        '
        Me.btnSalir.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSalir.Image = My.Resources.Resources.cancelar2
        Me.btnSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(68, 59)
        Me.btnSalir.Text = "Cancelar"
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(68, 6)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Controls.Add(Me.grpDiasFijo)
        Me.Panel2.Controls.Add(Me.grpCorrida)
        Me.Panel2.Controls.Add(Me.grpPartida)
        Me.Panel2.Controls.Add(Me.grpFlexible)
        Me.Panel2.Location = New System.Drawing.Point(119, 15)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(611, 306)
        Me.Panel2.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lblCodigo, Me.ToolStripSeparator3, Me.ToolStripLabel3, Me.lblDescripcion, Me.ToolStripLabel2, Me.lblOperacion})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(611, 25)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(63, 22)
        Me.ToolStripLabel1.Text = "Horario:"
        '
        'lblCodigo
        '
        Me.lblCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCodigo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(75, 22)
        Me.lblCodigo.Text = "lblCodigo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripLabel3.Text = "Descripcion"
        '
        'lblDescripcion
        '
        Me.lblDescripcion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblDescripcion.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(107, 22)
        Me.lblDescripcion.Text = "lblDescripcion"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(73, 22)
        Me.ToolStripLabel2.Text = "                "
        '
        'lblOperacion
        '
        Me.lblOperacion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOperacion.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblOperacion.Name = "lblOperacion"
        Me.lblOperacion.Size = New System.Drawing.Size(35, 22)
        Me.lblOperacion.Text = "ope"
        '
        'grpDiasFijo
        '
        Me.grpDiasFijo.BackColor = System.Drawing.SystemColors.Control
        Me.grpDiasFijo.Controls.Add(Me.intDias)
        Me.grpDiasFijo.Controls.Add(Me.chkViernes)
        Me.grpDiasFijo.Controls.Add(Me.lblNinguno)
        Me.grpDiasFijo.Controls.Add(Me.LabelX16)
        Me.grpDiasFijo.Controls.Add(Me.lblTodos)
        Me.grpDiasFijo.Controls.Add(Me.chkSabado)
        Me.grpDiasFijo.Controls.Add(Me.chkDomingo)
        Me.grpDiasFijo.Controls.Add(Me.chkLunes)
        Me.grpDiasFijo.Controls.Add(Me.chkJueves)
        Me.grpDiasFijo.Controls.Add(Me.chkMartes)
        Me.grpDiasFijo.Controls.Add(Me.chkMiercoles)
        Me.grpDiasFijo.Location = New System.Drawing.Point(4, 31)
        Me.grpDiasFijo.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDiasFijo.Name = "grpDiasFijo"
        Me.grpDiasFijo.Padding = New System.Windows.Forms.Padding(4)
        Me.grpDiasFijo.Size = New System.Drawing.Size(149, 276)
        Me.grpDiasFijo.TabIndex = 17
        Me.grpDiasFijo.TabStop = False
        '
        'intDias
        '
        Me.intDias.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.intDias.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.intDias.Location = New System.Drawing.Point(73, 17)
        Me.intDias.Margin = New System.Windows.Forms.Padding(4)
        Me.intDias.MaxValue = 100
        Me.intDias.MinValue = 0
        Me.intDias.Name = "intDias"
        Me.intDias.ShowUpDown = True
        Me.intDias.Size = New System.Drawing.Size(56, 22)
        Me.intDias.TabIndex = 0
        '
        'chkViernes
        '
        Me.chkViernes.Location = New System.Drawing.Point(25, 144)
        Me.chkViernes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkViernes.Name = "chkViernes"
        Me.chkViernes.Size = New System.Drawing.Size(87, 27)
        Me.chkViernes.TabIndex = 5
        Me.chkViernes.Text = "Viernes"
        '
        'lblNinguno
        '
        Me.lblNinguno.AutoSize = True
        Me.lblNinguno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNinguno.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblNinguno.Location = New System.Drawing.Point(83, 235)
        Me.lblNinguno.Margin = New System.Windows.Forms.Padding(4)
        Me.lblNinguno.Name = "lblNinguno"
        Me.lblNinguno.Size = New System.Drawing.Size(54, 18)
        Me.lblNinguno.TabIndex = 10
        Me.lblNinguno.Text = "Ninguno"
        '
        'LabelX16
        '
        Me.LabelX16.AutoSize = True
        Me.LabelX16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX16.Location = New System.Drawing.Point(25, 23)
        Me.LabelX16.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(31, 18)
        Me.LabelX16.TabIndex = 16
        Me.LabelX16.Text = "Dias"
        '
        'lblTodos
        '
        Me.lblTodos.AutoSize = True
        Me.lblTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTodos.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblTodos.Location = New System.Drawing.Point(25, 235)
        Me.lblTodos.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTodos.Name = "lblTodos"
        Me.lblTodos.Size = New System.Drawing.Size(41, 18)
        Me.lblTodos.TabIndex = 9
        Me.lblTodos.Text = "Todos"
        '
        'chkSabado
        '
        Me.chkSabado.Location = New System.Drawing.Point(25, 170)
        Me.chkSabado.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSabado.Name = "chkSabado"
        Me.chkSabado.Size = New System.Drawing.Size(104, 22)
        Me.chkSabado.TabIndex = 6
        Me.chkSabado.Text = "Sabado"
        '
        'chkDomingo
        '
        Me.chkDomingo.Location = New System.Drawing.Point(25, 192)
        Me.chkDomingo.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDomingo.Name = "chkDomingo"
        Me.chkDomingo.Size = New System.Drawing.Size(103, 21)
        Me.chkDomingo.TabIndex = 7
        Me.chkDomingo.Text = "Domingo"
        '
        'chkLunes
        '
        Me.chkLunes.Location = New System.Drawing.Point(25, 57)
        Me.chkLunes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkLunes.Name = "chkLunes"
        Me.chkLunes.Size = New System.Drawing.Size(81, 20)
        Me.chkLunes.TabIndex = 1
        Me.chkLunes.Text = "Lunes"
        '
        'chkJueves
        '
        Me.chkJueves.Location = New System.Drawing.Point(25, 123)
        Me.chkJueves.Margin = New System.Windows.Forms.Padding(4)
        Me.chkJueves.Name = "chkJueves"
        Me.chkJueves.Size = New System.Drawing.Size(95, 25)
        Me.chkJueves.TabIndex = 4
        Me.chkJueves.Text = "Jueves"
        '
        'chkMartes
        '
        Me.chkMartes.Location = New System.Drawing.Point(25, 75)
        Me.chkMartes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMartes.Name = "chkMartes"
        Me.chkMartes.Size = New System.Drawing.Size(99, 27)
        Me.chkMartes.TabIndex = 2
        Me.chkMartes.Text = "Martes"
        '
        'chkMiercoles
        '
        Me.chkMiercoles.Location = New System.Drawing.Point(25, 101)
        Me.chkMiercoles.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMiercoles.Name = "chkMiercoles"
        Me.chkMiercoles.Size = New System.Drawing.Size(104, 21)
        Me.chkMiercoles.TabIndex = 3
        Me.chkMiercoles.Text = "Miercoles"
        '
        'grpCorrida
        '
        Me.grpCorrida.BackColor = System.Drawing.SystemColors.Control
        Me.grpCorrida.Controls.Add(Me.txtJCPauTiempo)
        Me.grpCorrida.Controls.Add(Me.txtJCExtS)
        Me.grpCorrida.Controls.Add(Me.txtJCExtE)
        Me.grpCorrida.Controls.Add(Me.txtJCPauS)
        Me.grpCorrida.Controls.Add(Me.txtJCPauE)
        Me.grpCorrida.Controls.Add(Me.txtJCS1)
        Me.grpCorrida.Controls.Add(Me.txtJCE1)
        Me.grpCorrida.Controls.Add(Me.LabelX25)
        Me.grpCorrida.Controls.Add(Me.LabelX23)
        Me.grpCorrida.Controls.Add(Me.LabelX21)
        Me.grpCorrida.Controls.Add(Me.cbJCExtP)
        Me.grpCorrida.Controls.Add(Me.cbJCExtI)
        Me.grpCorrida.Controls.Add(Me.cbJCExtA)
        Me.grpCorrida.Controls.Add(Me.LabelX13)
        Me.grpCorrida.Controls.Add(Me.LabelX14)
        Me.grpCorrida.Controls.Add(Me.LabelX15)
        Me.grpCorrida.Controls.Add(Me.LabelX19)
        Me.grpCorrida.Controls.Add(Me.LabelX20)
        Me.grpCorrida.Controls.Add(Me.LabelX22)
        Me.grpCorrida.Controls.Add(Me.LabelX24)
        Me.grpCorrida.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpCorrida.Location = New System.Drawing.Point(161, 31)
        Me.grpCorrida.Margin = New System.Windows.Forms.Padding(4)
        Me.grpCorrida.Name = "grpCorrida"
        Me.grpCorrida.Padding = New System.Windows.Forms.Padding(4)
        Me.grpCorrida.Size = New System.Drawing.Size(450, 276)
        Me.grpCorrida.TabIndex = 3
        Me.grpCorrida.TabStop = False
        '
        'txtJCPauTiempo
        '
        Me.txtJCPauTiempo.Border.Class = "TextBoxBorder"
        Me.txtJCPauTiempo.Location = New System.Drawing.Point(152, 126)
        Me.txtJCPauTiempo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJCPauTiempo.Name = "txtJCPauTiempo"
        Me.txtJCPauTiempo.Size = New System.Drawing.Size(59, 22)
        Me.txtJCPauTiempo.TabIndex = 20
        Me.txtJCPauTiempo.Text = "__:__"
        '
        'txtJCExtS
        '
        Me.txtJCExtS.Border.Class = "TextBoxBorder"
        Me.txtJCExtS.Location = New System.Drawing.Point(323, 97)
        Me.txtJCExtS.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJCExtS.Name = "txtJCExtS"
        Me.txtJCExtS.Size = New System.Drawing.Size(59, 22)
        Me.txtJCExtS.TabIndex = 19
        Me.txtJCExtS.Text = "__:__"
        '
        'txtJCExtE
        '
        Me.txtJCExtE.Border.Class = "TextBoxBorder"
        Me.txtJCExtE.Location = New System.Drawing.Point(152, 97)
        Me.txtJCExtE.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJCExtE.Name = "txtJCExtE"
        Me.txtJCExtE.Size = New System.Drawing.Size(59, 22)
        Me.txtJCExtE.TabIndex = 18
        Me.txtJCExtE.Text = "__:__"
        '
        'txtJCPauS
        '
        Me.txtJCPauS.Border.Class = "TextBoxBorder"
        Me.txtJCPauS.Location = New System.Drawing.Point(323, 69)
        Me.txtJCPauS.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJCPauS.Name = "txtJCPauS"
        Me.txtJCPauS.Size = New System.Drawing.Size(59, 22)
        Me.txtJCPauS.TabIndex = 17
        Me.txtJCPauS.Text = "__:__"
        '
        'txtJCPauE
        '
        Me.txtJCPauE.Border.Class = "TextBoxBorder"
        Me.txtJCPauE.Location = New System.Drawing.Point(152, 69)
        Me.txtJCPauE.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJCPauE.Name = "txtJCPauE"
        Me.txtJCPauE.Size = New System.Drawing.Size(59, 22)
        Me.txtJCPauE.TabIndex = 16
        Me.txtJCPauE.Text = "__:__"
        '
        'txtJCS1
        '
        Me.txtJCS1.Border.Class = "TextBoxBorder"
        Me.txtJCS1.Location = New System.Drawing.Point(323, 41)
        Me.txtJCS1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJCS1.Name = "txtJCS1"
        Me.txtJCS1.Size = New System.Drawing.Size(59, 22)
        Me.txtJCS1.TabIndex = 15
        Me.txtJCS1.Text = "__:__"
        '
        'txtJCE1
        '
        Me.txtJCE1.Border.Class = "TextBoxBorder"
        Me.txtJCE1.Location = New System.Drawing.Point(152, 41)
        Me.txtJCE1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJCE1.Name = "txtJCE1"
        Me.txtJCE1.Size = New System.Drawing.Size(59, 22)
        Me.txtJCE1.TabIndex = 14
        Me.txtJCE1.Text = "__:__"
        '
        'LabelX25
        '
        Me.LabelX25.AutoSize = True
        Me.LabelX25.Location = New System.Drawing.Point(51, 132)
        Me.LabelX25.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(82, 17)
        Me.LabelX25.TabIndex = 27
        Me.LabelX25.Text = "Pausa tiempo"
        '
        'LabelX23
        '
        Me.LabelX23.AutoSize = True
        Me.LabelX23.Location = New System.Drawing.Point(245, 75)
        Me.LabelX23.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(61, 17)
        Me.LabelX23.TabIndex = 24
        Me.LabelX23.Text = "Pausa Fin"
        '
        'LabelX21
        '
        Me.LabelX21.AutoSize = True
        Me.LabelX21.Location = New System.Drawing.Point(32, 75)
        Me.LabelX21.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(99, 17)
        Me.LabelX21.TabIndex = 23
        Me.LabelX21.Text = "Pausa comienzo"
        '
        'cbJCExtP
        '
        Me.cbJCExtP.DisplayMember = "Text"
        Me.cbJCExtP.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJCExtP.FormattingEnabled = True
        Me.cbJCExtP.ItemHeight = 14
        Me.cbJCExtP.Location = New System.Drawing.Point(152, 214)
        Me.cbJCExtP.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJCExtP.Name = "cbJCExtP"
        Me.cbJCExtP.Size = New System.Drawing.Size(239, 20)
        Me.cbJCExtP.TabIndex = 23
        '
        'cbJCExtI
        '
        Me.cbJCExtI.DisplayMember = "Text"
        Me.cbJCExtI.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJCExtI.FormattingEnabled = True
        Me.cbJCExtI.ItemHeight = 14
        Me.cbJCExtI.Location = New System.Drawing.Point(152, 186)
        Me.cbJCExtI.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJCExtI.Name = "cbJCExtI"
        Me.cbJCExtI.Size = New System.Drawing.Size(239, 20)
        Me.cbJCExtI.TabIndex = 22
        '
        'cbJCExtA
        '
        Me.cbJCExtA.DisplayMember = "Text"
        Me.cbJCExtA.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJCExtA.FormattingEnabled = True
        Me.cbJCExtA.ItemHeight = 14
        Me.cbJCExtA.Location = New System.Drawing.Point(152, 158)
        Me.cbJCExtA.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJCExtA.Name = "cbJCExtA"
        Me.cbJCExtA.Size = New System.Drawing.Size(239, 20)
        Me.cbJCExtA.TabIndex = 21
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        Me.LabelX13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX13.Location = New System.Drawing.Point(21, 220)
        Me.LabelX13.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(115, 18)
        Me.LabelX13.TabIndex = 19
        Me.LabelX13.Text = "Extras Posteriores"
        '
        'LabelX14
        '
        Me.LabelX14.AutoSize = True
        Me.LabelX14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX14.Location = New System.Drawing.Point(19, 194)
        Me.LabelX14.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(116, 18)
        Me.LabelX14.TabIndex = 18
        Me.LabelX14.Text = "Extras intermedias"
        '
        'LabelX15
        '
        Me.LabelX15.AutoSize = True
        Me.LabelX15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX15.Location = New System.Drawing.Point(28, 166)
        Me.LabelX15.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(108, 18)
        Me.LabelX15.TabIndex = 17
        Me.LabelX15.Text = "Extras Anteriores"
        '
        'LabelX19
        '
        Me.LabelX19.AutoSize = True
        Me.LabelX19.Location = New System.Drawing.Point(236, 103)
        Me.LabelX19.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(69, 17)
        Me.LabelX19.TabIndex = 8
        Me.LabelX19.Text = "Sale Extras"
        '
        'LabelX20
        '
        Me.LabelX20.AutoSize = True
        Me.LabelX20.Location = New System.Drawing.Point(281, 47)
        Me.LabelX20.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(29, 17)
        Me.LabelX20.TabIndex = 6
        Me.LabelX20.Text = "Sale"
        '
        'LabelX22
        '
        Me.LabelX22.AutoSize = True
        Me.LabelX22.Location = New System.Drawing.Point(60, 103)
        Me.LabelX22.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(74, 17)
        Me.LabelX22.TabIndex = 7
        Me.LabelX22.Text = "Entra Extras"
        '
        'LabelX24
        '
        Me.LabelX24.AutoSize = True
        Me.LabelX24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX24.Location = New System.Drawing.Point(105, 46)
        Me.LabelX24.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(35, 18)
        Me.LabelX24.TabIndex = 3
        Me.LabelX24.Text = "Entra"
        '
        'grpPartida
        '
        Me.grpPartida.BackColor = System.Drawing.SystemColors.Control
        Me.grpPartida.Controls.Add(Me.txtJPExS)
        Me.grpPartida.Controls.Add(Me.txtJPExE)
        Me.grpPartida.Controls.Add(Me.txtJPS2)
        Me.grpPartida.Controls.Add(Me.txtJPE2)
        Me.grpPartida.Controls.Add(Me.txtJPS1)
        Me.grpPartida.Controls.Add(Me.txtJPE1)
        Me.grpPartida.Controls.Add(Me.cbJPExtP)
        Me.grpPartida.Controls.Add(Me.cbJPExtI)
        Me.grpPartida.Controls.Add(Me.cbJPExtA)
        Me.grpPartida.Controls.Add(Me.LabelX12)
        Me.grpPartida.Controls.Add(Me.LabelX11)
        Me.grpPartida.Controls.Add(Me.LabelX10)
        Me.grpPartida.Controls.Add(Me.LabelX6)
        Me.grpPartida.Controls.Add(Me.LabelX4)
        Me.grpPartida.Controls.Add(Me.LabelX3)
        Me.grpPartida.Controls.Add(Me.LabelX5)
        Me.grpPartida.Controls.Add(Me.LabelX2)
        Me.grpPartida.Controls.Add(Me.LabelX1)
        Me.grpPartida.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpPartida.Location = New System.Drawing.Point(161, 34)
        Me.grpPartida.Margin = New System.Windows.Forms.Padding(4)
        Me.grpPartida.Name = "grpPartida"
        Me.grpPartida.Padding = New System.Windows.Forms.Padding(4)
        Me.grpPartida.Size = New System.Drawing.Size(450, 272)
        Me.grpPartida.TabIndex = 2
        Me.grpPartida.TabStop = False
        Me.grpPartida.UseCompatibleTextRendering = True
        '
        'txtJPExS
        '
        Me.txtJPExS.Border.Class = "TextBoxBorder"
        Me.txtJPExS.Location = New System.Drawing.Point(333, 110)
        Me.txtJPExS.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJPExS.Name = "txtJPExS"
        Me.txtJPExS.Size = New System.Drawing.Size(59, 22)
        Me.txtJPExS.TabIndex = 41
        Me.txtJPExS.Text = "__:__"
        '
        'txtJPExE
        '
        Me.txtJPExE.Border.Class = "TextBoxBorder"
        Me.txtJPExE.Location = New System.Drawing.Point(135, 108)
        Me.txtJPExE.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJPExE.Name = "txtJPExE"
        Me.txtJPExE.Size = New System.Drawing.Size(59, 22)
        Me.txtJPExE.TabIndex = 40
        Me.txtJPExE.Text = "__:__"
        '
        'txtJPS2
        '
        Me.txtJPS2.Border.Class = "TextBoxBorder"
        Me.txtJPS2.Location = New System.Drawing.Point(333, 78)
        Me.txtJPS2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJPS2.Name = "txtJPS2"
        Me.txtJPS2.Size = New System.Drawing.Size(59, 22)
        Me.txtJPS2.TabIndex = 39
        Me.txtJPS2.Text = "__:__"
        '
        'txtJPE2
        '
        Me.txtJPE2.Border.Class = "TextBoxBorder"
        Me.txtJPE2.Location = New System.Drawing.Point(135, 76)
        Me.txtJPE2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJPE2.Name = "txtJPE2"
        Me.txtJPE2.Size = New System.Drawing.Size(59, 22)
        Me.txtJPE2.TabIndex = 38
        Me.txtJPE2.Text = "__:__"
        '
        'txtJPS1
        '
        Me.txtJPS1.Border.Class = "TextBoxBorder"
        Me.txtJPS1.Location = New System.Drawing.Point(333, 47)
        Me.txtJPS1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJPS1.Name = "txtJPS1"
        Me.txtJPS1.Size = New System.Drawing.Size(59, 22)
        Me.txtJPS1.TabIndex = 37
        Me.txtJPS1.Text = "__:__"
        '
        'txtJPE1
        '
        Me.txtJPE1.Border.Class = "TextBoxBorder"
        Me.txtJPE1.Location = New System.Drawing.Point(135, 48)
        Me.txtJPE1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJPE1.Name = "txtJPE1"
        Me.txtJPE1.Size = New System.Drawing.Size(59, 22)
        Me.txtJPE1.TabIndex = 36
        Me.txtJPE1.Text = "__:__"
        '
        'cbJPExtP
        '
        Me.cbJPExtP.DisplayMember = "Text"
        Me.cbJPExtP.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJPExtP.FormattingEnabled = True
        Me.cbJPExtP.ItemHeight = 14
        Me.cbJPExtP.Location = New System.Drawing.Point(212, 214)
        Me.cbJPExtP.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJPExtP.Name = "cbJPExtP"
        Me.cbJPExtP.Size = New System.Drawing.Size(188, 20)
        Me.cbJPExtP.TabIndex = 8
        '
        'cbJPExtI
        '
        Me.cbJPExtI.DisplayMember = "Text"
        Me.cbJPExtI.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJPExtI.FormattingEnabled = True
        Me.cbJPExtI.ItemHeight = 14
        Me.cbJPExtI.Location = New System.Drawing.Point(212, 186)
        Me.cbJPExtI.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJPExtI.Name = "cbJPExtI"
        Me.cbJPExtI.Size = New System.Drawing.Size(188, 20)
        Me.cbJPExtI.TabIndex = 7
        '
        'cbJPExtA
        '
        Me.cbJPExtA.DisplayMember = "Text"
        Me.cbJPExtA.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJPExtA.FormattingEnabled = True
        Me.cbJPExtA.ItemHeight = 14
        Me.cbJPExtA.Location = New System.Drawing.Point(212, 158)
        Me.cbJPExtA.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJPExtA.Name = "cbJPExtA"
        Me.cbJPExtA.Size = New System.Drawing.Size(188, 20)
        Me.cbJPExtA.TabIndex = 6
        '
        'LabelX12
        '
        Me.LabelX12.AutoSize = True
        Me.LabelX12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX12.Location = New System.Drawing.Point(81, 220)
        Me.LabelX12.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(115, 18)
        Me.LabelX12.TabIndex = 19
        Me.LabelX12.Text = "Extras Posteriores"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX11.Location = New System.Drawing.Point(79, 194)
        Me.LabelX11.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(116, 18)
        Me.LabelX11.TabIndex = 18
        Me.LabelX11.Text = "Extras intermedias"
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX10.Location = New System.Drawing.Point(88, 166)
        Me.LabelX10.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(108, 18)
        Me.LabelX10.TabIndex = 17
        Me.LabelX10.Text = "Extras Anteriores"
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Location = New System.Drawing.Point(229, 118)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(69, 17)
        Me.LabelX6.TabIndex = 8
        Me.LabelX6.Text = "Sale Extras"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(275, 54)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(29, 17)
        Me.LabelX4.TabIndex = 6
        Me.LabelX4.Text = "Sale"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(275, 85)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(29, 17)
        Me.LabelX3.TabIndex = 5
        Me.LabelX3.Text = "Sale"
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Location = New System.Drawing.Point(31, 118)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(74, 17)
        Me.LabelX5.TabIndex = 7
        Me.LabelX5.Text = "Entra Extras"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(76, 85)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(34, 17)
        Me.LabelX2.TabIndex = 4
        Me.LabelX2.Text = "Entra"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(76, 54)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(35, 18)
        Me.LabelX1.TabIndex = 3
        Me.LabelX1.Text = "Entra"
        '
        'grpFlexible
        '
        Me.grpFlexible.BackColor = System.Drawing.SystemColors.Control
        Me.grpFlexible.Controls.Add(Me.txtJFEntradaMinima)
        Me.grpFlexible.Controls.Add(Me.LabelX18)
        Me.grpFlexible.Controls.Add(Me.LabelX17)
        Me.grpFlexible.Controls.Add(Me.txtJFEntradaTope)
        Me.grpFlexible.Controls.Add(Me.txtCambioDia)
        Me.grpFlexible.Controls.Add(Me.txtJFCantidad3)
        Me.grpFlexible.Controls.Add(Me.txtJFCantidad2)
        Me.grpFlexible.Controls.Add(Me.txtJFCantidad1)
        Me.grpFlexible.Controls.Add(Me.LabelX29)
        Me.grpFlexible.Controls.Add(Me.cbJFConcepto3)
        Me.grpFlexible.Controls.Add(Me.cbJFConcepto2)
        Me.grpFlexible.Controls.Add(Me.LabelX26)
        Me.grpFlexible.Controls.Add(Me.LabelX27)
        Me.grpFlexible.Controls.Add(Me.LabelX28)
        Me.grpFlexible.Controls.Add(Me.cbJFConcepto1)
        Me.grpFlexible.Controls.Add(Me.LabelX9)
        Me.grpFlexible.Controls.Add(Me.LabelX8)
        Me.grpFlexible.Controls.Add(Me.LabelX7)
        Me.grpFlexible.Location = New System.Drawing.Point(161, 34)
        Me.grpFlexible.Margin = New System.Windows.Forms.Padding(4)
        Me.grpFlexible.Name = "grpFlexible"
        Me.grpFlexible.Padding = New System.Windows.Forms.Padding(4)
        Me.grpFlexible.Size = New System.Drawing.Size(449, 272)
        Me.grpFlexible.TabIndex = 18
        Me.grpFlexible.TabStop = False
        '
        'txtJFEntradaMinima
        '
        Me.txtJFEntradaMinima.Border.Class = "TextBoxBorder"
        Me.txtJFEntradaMinima.Location = New System.Drawing.Point(355, 212)
        Me.txtJFEntradaMinima.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJFEntradaMinima.Name = "txtJFEntradaMinima"
        Me.txtJFEntradaMinima.Size = New System.Drawing.Size(59, 22)
        Me.txtJFEntradaMinima.TabIndex = 46
        Me.txtJFEntradaMinima.Text = "__:__"
        '
        'LabelX18
        '
        Me.LabelX18.AutoSize = True
        Me.LabelX18.Location = New System.Drawing.Point(244, 218)
        Me.LabelX18.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(94, 17)
        Me.LabelX18.TabIndex = 45
        Me.LabelX18.Text = "Entrada minima"
        '
        'LabelX17
        '
        Me.LabelX17.AutoSize = True
        Me.LabelX17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX17.Location = New System.Drawing.Point(11, 57)
        Me.LabelX17.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(91, 18)
        Me.LabelX17.TabIndex = 36
        Me.LabelX17.Text = "Cambio de dia"
        '
        'txtJFEntradaTope
        '
        Me.txtJFEntradaTope.Border.Class = "TextBoxBorder"
        Me.txtJFEntradaTope.Location = New System.Drawing.Point(355, 187)
        Me.txtJFEntradaTope.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJFEntradaTope.Name = "txtJFEntradaTope"
        Me.txtJFEntradaTope.Size = New System.Drawing.Size(59, 22)
        Me.txtJFEntradaTope.TabIndex = 44
        Me.txtJFEntradaTope.Text = "__:__"
        '
        'txtCambioDia
        '
        Me.txtCambioDia.Border.Class = "TextBoxBorder"
        Me.txtCambioDia.Location = New System.Drawing.Point(116, 50)
        Me.txtCambioDia.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCambioDia.Name = "txtCambioDia"
        Me.txtCambioDia.Size = New System.Drawing.Size(59, 22)
        Me.txtCambioDia.TabIndex = 37
        Me.txtCambioDia.Text = "__:__"
        '
        'txtJFCantidad3
        '
        Me.txtJFCantidad3.Border.Class = "TextBoxBorder"
        Me.txtJFCantidad3.Location = New System.Drawing.Point(355, 138)
        Me.txtJFCantidad3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJFCantidad3.Name = "txtJFCantidad3"
        Me.txtJFCantidad3.Size = New System.Drawing.Size(59, 22)
        Me.txtJFCantidad3.TabIndex = 43
        Me.txtJFCantidad3.Text = "__:__"
        '
        'txtJFCantidad2
        '
        Me.txtJFCantidad2.Border.Class = "TextBoxBorder"
        Me.txtJFCantidad2.Location = New System.Drawing.Point(355, 110)
        Me.txtJFCantidad2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJFCantidad2.Name = "txtJFCantidad2"
        Me.txtJFCantidad2.Size = New System.Drawing.Size(59, 22)
        Me.txtJFCantidad2.TabIndex = 41
        Me.txtJFCantidad2.Text = "__:__"
        '
        'txtJFCantidad1
        '
        Me.txtJFCantidad1.Border.Class = "TextBoxBorder"
        Me.txtJFCantidad1.Location = New System.Drawing.Point(355, 84)
        Me.txtJFCantidad1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJFCantidad1.Name = "txtJFCantidad1"
        Me.txtJFCantidad1.Size = New System.Drawing.Size(59, 22)
        Me.txtJFCantidad1.TabIndex = 39
        Me.txtJFCantidad1.Text = "__:__"
        '
        'LabelX29
        '
        Me.LabelX29.AutoSize = True
        Me.LabelX29.Location = New System.Drawing.Point(244, 193)
        Me.LabelX29.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(81, 17)
        Me.LabelX29.TabIndex = 12
        Me.LabelX29.Text = "Entrada Tope"
        '
        'cbJFConcepto3
        '
        Me.cbJFConcepto3.DisplayMember = "Text"
        Me.cbJFConcepto3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJFConcepto3.FormattingEnabled = True
        Me.cbJFConcepto3.ItemHeight = 14
        Me.cbJFConcepto3.Location = New System.Drawing.Point(116, 138)
        Me.cbJFConcepto3.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJFConcepto3.Name = "cbJFConcepto3"
        Me.cbJFConcepto3.Size = New System.Drawing.Size(155, 20)
        Me.cbJFConcepto3.TabIndex = 42
        '
        'cbJFConcepto2
        '
        Me.cbJFConcepto2.DisplayMember = "Text"
        Me.cbJFConcepto2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJFConcepto2.FormattingEnabled = True
        Me.cbJFConcepto2.ItemHeight = 14
        Me.cbJFConcepto2.Location = New System.Drawing.Point(116, 110)
        Me.cbJFConcepto2.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJFConcepto2.Name = "cbJFConcepto2"
        Me.cbJFConcepto2.Size = New System.Drawing.Size(155, 20)
        Me.cbJFConcepto2.TabIndex = 40
        '
        'LabelX26
        '
        Me.LabelX26.AutoSize = True
        Me.LabelX26.Location = New System.Drawing.Point(273, 143)
        Me.LabelX26.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(55, 17)
        Me.LabelX26.TabIndex = 12
        Me.LabelX26.Text = "Cantidad"
        '
        'LabelX27
        '
        Me.LabelX27.AutoSize = True
        Me.LabelX27.Location = New System.Drawing.Point(273, 116)
        Me.LabelX27.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(55, 17)
        Me.LabelX27.TabIndex = 11
        Me.LabelX27.Text = "Cantidad"
        '
        'LabelX28
        '
        Me.LabelX28.AutoSize = True
        Me.LabelX28.Location = New System.Drawing.Point(273, 87)
        Me.LabelX28.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(55, 17)
        Me.LabelX28.TabIndex = 10
        Me.LabelX28.Text = "Cantidad"
        '
        'cbJFConcepto1
        '
        Me.cbJFConcepto1.DisplayMember = "Text"
        Me.cbJFConcepto1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbJFConcepto1.FormattingEnabled = True
        Me.cbJFConcepto1.ItemHeight = 14
        Me.cbJFConcepto1.Location = New System.Drawing.Point(116, 81)
        Me.cbJFConcepto1.Margin = New System.Windows.Forms.Padding(4)
        Me.cbJFConcepto1.Name = "cbJFConcepto1"
        Me.cbJFConcepto1.Size = New System.Drawing.Size(155, 20)
        Me.cbJFConcepto1.TabIndex = 38
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = True
        Me.LabelX9.Location = New System.Drawing.Point(29, 143)
        Me.LabelX9.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(69, 17)
        Me.LabelX9.TabIndex = 9
        Me.LabelX9.Text = "Concepto 3"
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        Me.LabelX8.Location = New System.Drawing.Point(29, 116)
        Me.LabelX8.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(69, 17)
        Me.LabelX8.TabIndex = 8
        Me.LabelX8.Text = "Concepto 2"
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.Location = New System.Drawing.Point(29, 87)
        Me.LabelX7.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(69, 17)
        Me.LabelX7.TabIndex = 7
        Me.LabelX7.Text = "Concepto 1"
        '
        'formJornada
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(745, 332)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "formJornada"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form12"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.grpDiasFijo.ResumeLayout(False)
        Me.grpDiasFijo.PerformLayout()
        CType(Me.intDias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCorrida.ResumeLayout(False)
        Me.grpCorrida.PerformLayout()
        Me.grpPartida.ResumeLayout(False)
        Me.grpPartida.PerformLayout()
        Me.grpFlexible.ResumeLayout(False)
        Me.grpFlexible.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
