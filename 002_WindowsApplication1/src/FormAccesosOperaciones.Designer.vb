<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAccesosOperaciones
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
        Me.lvRegistradores = New DevComponents.DotNetBar.Controls.ListViewEx
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.PanelParametros = New System.Windows.Forms.Panel
        Me.dtiFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip
        Me.btnFechaHora = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnReset = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnHabilitar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnInhabilitar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPorAccesos = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.PanelRegisttradores = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.lblTodos = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.lblNinguno = New System.Windows.Forms.ToolStripLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lvEstado = New DevComponents.DotNetBar.Controls.ListViewEx
        Me.PanelParametros.SuspendLayout()
        CType(Me.dtiFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.PanelRegisttradores.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvRegistradores
        '
        Me.lvRegistradores.BackColor = System.Drawing.Color.FloralWhite
        Me.lvRegistradores.Border.Class = "ListViewBorder"
        Me.lvRegistradores.CheckBoxes = True
        Me.lvRegistradores.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvRegistradores.FullRowSelect = True
        Me.lvRegistradores.Location = New System.Drawing.Point(4, 34)
        Me.lvRegistradores.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lvRegistradores.MultiSelect = False
        Me.lvRegistradores.Name = "lvRegistradores"
        Me.lvRegistradores.Size = New System.Drawing.Size(357, 334)
        Me.lvRegistradores.TabIndex = 41
        Me.lvRegistradores.UseCompatibleStateImageBehavior = False
        Me.lvRegistradores.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Id"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Descripcion"
        Me.ColumnHeader2.Width = 153
        '
        'PanelParametros
        '
        Me.PanelParametros.BackColor = System.Drawing.SystemColors.Control
        Me.PanelParametros.Controls.Add(Me.dtiFecha)
        Me.PanelParametros.Controls.Add(Me.LabelX1)
        Me.PanelParametros.Controls.Add(Me.ToolStrip2)
        Me.PanelParametros.Location = New System.Drawing.Point(5, 240)
        Me.PanelParametros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PanelParametros.Name = "PanelParametros"
        Me.PanelParametros.Size = New System.Drawing.Size(368, 82)
        Me.PanelParametros.TabIndex = 42
        Me.PanelParametros.Visible = False
        '
        'dtiFecha
        '
        Me.dtiFecha.Location = New System.Drawing.Point(0, 0)
        Me.dtiFecha.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtiFecha.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.dtiFecha.MonthCalendar.DisplayMonth = New Date(2023, 6, 1, 0, 0, 0, 0)
        Me.dtiFecha.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.dtiFecha.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        Me.dtiFecha.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.dtiFecha.Name = "dtiFecha"
        Me.dtiFecha.Size = New System.Drawing.Size(267, 22)
        Me.dtiFecha.TabIndex = 0
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(21, 48)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(78, 17)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Fecha y hora"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(368, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripLabel2.Text = "Parametros para las operaciones"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnFechaHora, Me.ToolStripSeparator1, Me.btnReset, Me.ToolStripSeparator2, Me.btnHabilitar, Me.ToolStripSeparator5, Me.btnInhabilitar, Me.ToolStripSeparator6, Me.btnPorAccesos, Me.ToolStripSeparator7, Me.ToolStripButton2, Me.ToolStripSeparator8, Me.ToolStripButton1})
        Me.ToolStrip4.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip4.Location = New System.Drawing.Point(384, 16)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(188, 670)
        Me.ToolStrip4.TabIndex = 41
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'btnFechaHora
        '
        Me.btnFechaHora.Image = My.Resources.Resources.horario2
        Me.btnFechaHora.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFechaHora.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFechaHora.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFechaHora.Name = "btnFechaHora"
        Me.btnFechaHora.Size = New System.Drawing.Size(186, 70)
        Me.btnFechaHora.Text = "Sincronizar"
        Me.btnFechaHora.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'btnReset
        '
        Me.btnReset.Image = My.Resources.Resources.reproceso1
        Me.btnReset.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(186, 69)
        Me.btnReset.Text = "Resetear"
        Me.btnReset.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        '
        'btnHabilitar
        '
        Me.btnHabilitar.Image = My.Resources.Resources.candado3
        Me.btnHabilitar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnHabilitar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHabilitar.Name = "btnHabilitar"
        Me.btnHabilitar.Size = New System.Drawing.Size(186, 80)
        Me.btnHabilitar.Text = "Habilitacion Total"
        Me.btnHabilitar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(186, 6)
        '
        'btnInhabilitar
        '
        Me.btnInhabilitar.Image = My.Resources.Resources.candado6
        Me.btnInhabilitar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnInhabilitar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInhabilitar.Name = "btnInhabilitar"
        Me.btnInhabilitar.Size = New System.Drawing.Size(186, 82)
        Me.btnInhabilitar.Text = "Inhabilitacion Total"
        Me.btnInhabilitar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(186, 6)
        '
        'btnPorAccesos
        '
        Me.btnPorAccesos.Image = My.Resources.Resources.barrera1
        Me.btnPorAccesos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPorAccesos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPorAccesos.Name = "btnPorAccesos"
        Me.btnPorAccesos.Size = New System.Drawing.Size(186, 69)
        Me.btnPorAccesos.Text = "habilitacion Por Accesos"
        Me.btnPorAccesos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(186, 6)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.cmd2
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(186, 62)
        Me.ToolStripButton2.Text = "Lectura Simultanea"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(186, 6)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.salir11
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(186, 69)
        Me.ToolStripButton1.Text = "Salir"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PanelRegisttradores
        '
        Me.PanelRegisttradores.BackColor = System.Drawing.SystemColors.Control
        Me.PanelRegisttradores.Controls.Add(Me.lvRegistradores)
        Me.PanelRegisttradores.Controls.Add(Me.ToolStrip1)
        Me.PanelRegisttradores.Location = New System.Drawing.Point(5, 16)
        Me.PanelRegisttradores.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PanelRegisttradores.Name = "PanelRegisttradores"
        Me.PanelRegisttradores.Size = New System.Drawing.Size(365, 368)
        Me.PanelRegisttradores.TabIndex = 43
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator3, Me.lblTodos, Me.ToolStripSeparator4, Me.lblNinguno})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(365, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripLabel1.Text = "Registradores para operar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'lblTodos
        '
        Me.lblTodos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline)
        Me.lblTodos.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblTodos.Name = "lblTodos"
        Me.lblTodos.Size = New System.Drawing.Size(49, 22)
        Me.lblTodos.Text = "Todos"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'lblNinguno
        '
        Me.lblNinguno.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline)
        Me.lblNinguno.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblNinguno.Name = "lblNinguno"
        Me.lblNinguno.Size = New System.Drawing.Size(66, 22)
        Me.lblNinguno.Text = "Ninguno"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.lvEstado)
        Me.Panel1.Location = New System.Drawing.Point(12, 391)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(361, 294)
        Me.Panel1.TabIndex = 44
        '
        'lvEstado
        '
        Me.lvEstado.BackColor = System.Drawing.Color.FloralWhite
        Me.lvEstado.Border.Class = "ListViewBorder"
        Me.lvEstado.FullRowSelect = True
        Me.lvEstado.Location = New System.Drawing.Point(-3, 0)
        Me.lvEstado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lvEstado.MultiSelect = False
        Me.lvEstado.Name = "lvEstado"
        Me.lvEstado.Size = New System.Drawing.Size(357, 290)
        Me.lvEstado.TabIndex = 42
        Me.lvEstado.UseCompatibleStateImageBehavior = False
        Me.lvEstado.View = System.Windows.Forms.View.Details
        '
        'FormAccesosOperaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(579, 688)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip4)
        Me.Controls.Add(Me.PanelRegisttradores)
        Me.Controls.Add(Me.PanelParametros)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "FormAccesosOperaciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Operaciones"
        Me.PanelParametros.ResumeLayout(False)
        Me.PanelParametros.PerformLayout()
        CType(Me.dtiFecha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.PanelRegisttradores.ResumeLayout(False)
        Me.PanelRegisttradores.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvRegistradores As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PanelParametros As System.Windows.Forms.Panel
    Friend WithEvents dtiFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnFechaHora As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnHabilitar As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelRegisttradores As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblTodos As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblNinguno As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnInhabilitar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPorAccesos As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lvEstado As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
End Class
