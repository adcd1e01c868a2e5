<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formPersonasSincronizacion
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
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSincronizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtSincroDigitosLegajo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblProximaSincro = New DevComponents.DotNetBar.LabelX()
        Me.chkAccesos = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkAsistencia = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblEvolucion = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.cbEstacion = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblUltimaSincro = New DevComponents.DotNetBar.LabelX()
        Me.lblLog = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.txtFrecuenciaCantidad = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbFrecuenciaTipo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.txtHasta = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.txtDesde = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtArchivo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblServerBD = New DevComponents.DotNetBar.LabelX()
        Me.btnBuscar = New DevComponents.DotNetBar.ButtonX()
        Me.chkAutomatico = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGrabar, Me.ToolStripSeparator1, Me.btnSincronizar, Me.ToolStripSeparator2, Me.btnSalir, Me.ToolStripSeparator3})
        Me.ToolStrip4.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip4.Location = New System.Drawing.Point(465, 9)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(140, 339)
        Me.ToolStrip4.TabIndex = 1
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'btnGrabar
        '
        Me.btnGrabar.Image = My.Resources.Resources.grabar41
        Me.btnGrabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(138, 81)
        Me.btnGrabar.Text = "Grabar"
        Me.btnGrabar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGrabar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(138, 6)
        '
        'btnSincronizar
        '
        Me.btnSincronizar.Image = My.Resources.Resources.reproceso1
        Me.btnSincronizar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSincronizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSincronizar.Name = "btnSincronizar"
        Me.btnSincronizar.Size = New System.Drawing.Size(138, 69)
        Me.btnSincronizar.Text = "Sincronizar ahora"
        Me.btnSincronizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(138, 6)
        '
        'btnSalir
        '
        Me.btnSalir.Image = My.Resources.Resources.salir11
        Me.btnSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(138, 69)
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(138, 6)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.LabelX3)
        Me.Panel2.Controls.Add(Me.LabelX1)
        Me.Panel2.Controls.Add(Me.txtSincroDigitosLegajo)
        Me.Panel2.Controls.Add(Me.lblProximaSincro)
        Me.Panel2.Controls.Add(Me.chkAccesos)
        Me.Panel2.Controls.Add(Me.chkAsistencia)
        Me.Panel2.Controls.Add(Me.lblEvolucion)
        Me.Panel2.Controls.Add(Me.LabelX2)
        Me.Panel2.Controls.Add(Me.cbEstacion)
        Me.Panel2.Controls.Add(Me.lblUltimaSincro)
        Me.Panel2.Controls.Add(Me.lblLog)
        Me.Panel2.Controls.Add(Me.LabelX22)
        Me.Panel2.Controls.Add(Me.txtFrecuenciaCantidad)
        Me.Panel2.Controls.Add(Me.cbFrecuenciaTipo)
        Me.Panel2.Controls.Add(Me.LabelX21)
        Me.Panel2.Controls.Add(Me.txtHasta)
        Me.Panel2.Controls.Add(Me.LabelX20)
        Me.Panel2.Controls.Add(Me.txtDesde)
        Me.Panel2.Controls.Add(Me.txtArchivo)
        Me.Panel2.Controls.Add(Me.lblServerBD)
        Me.Panel2.Controls.Add(Me.btnBuscar)
        Me.Panel2.Controls.Add(Me.chkAutomatico)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Location = New System.Drawing.Point(8, 9)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(448, 339)
        Me.Panel2.TabIndex = 2
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.Blue
        Me.LabelX3.Location = New System.Drawing.Point(64, 313)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(189, 21)
        Me.LabelX3.TabIndex = 56
        Me.LabelX3.Text = "Log ultma sincro ERROR"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(290, 68)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(81, 17)
        Me.LabelX1.TabIndex = 55
        Me.LabelX1.Text = "Digitos legajo"
        '
        'txtSincroDigitosLegajo
        '
        Me.txtSincroDigitosLegajo.Border.Class = "TextBoxBorder"
        Me.txtSincroDigitosLegajo.Location = New System.Drawing.Point(381, 65)
        Me.txtSincroDigitosLegajo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSincroDigitosLegajo.Name = "txtSincroDigitosLegajo"
        Me.txtSincroDigitosLegajo.Size = New System.Drawing.Size(52, 22)
        Me.txtSincroDigitosLegajo.TabIndex = 54
        '
        'lblProximaSincro
        '
        Me.lblProximaSincro.AutoSize = True
        Me.lblProximaSincro.Location = New System.Drawing.Point(17, 287)
        Me.lblProximaSincro.Margin = New System.Windows.Forms.Padding(4)
        Me.lblProximaSincro.Name = "lblProximaSincro"
        Me.lblProximaSincro.Size = New System.Drawing.Size(0, 0)
        Me.lblProximaSincro.TabIndex = 53
        '
        'chkAccesos
        '
        Me.chkAccesos.AutoSize = True
        Me.chkAccesos.Location = New System.Drawing.Point(16, 248)
        Me.chkAccesos.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAccesos.Name = "chkAccesos"
        Me.chkAccesos.Size = New System.Drawing.Size(258, 17)
        Me.chkAccesos.TabIndex = 52
        Me.chkAccesos.Text = "Valores de accesos por defecto en ALTA"
        '
        'chkAsistencia
        '
        Me.chkAsistencia.AutoSize = True
        Me.chkAsistencia.Location = New System.Drawing.Point(16, 223)
        Me.chkAsistencia.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAsistencia.Name = "chkAsistencia"
        Me.chkAsistencia.Size = New System.Drawing.Size(268, 17)
        Me.chkAsistencia.TabIndex = 51
        Me.chkAsistencia.Text = "Valores de asistencia por defecto en ALTA"
        '
        'lblEvolucion
        '
        Me.lblEvolucion.AutoSize = True
        Me.lblEvolucion.Location = New System.Drawing.Point(281, 273)
        Me.lblEvolucion.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEvolucion.Name = "lblEvolucion"
        Me.lblEvolucion.Size = New System.Drawing.Size(83, 17)
        Me.lblEvolucion.TabIndex = 50
        Me.lblEvolucion.Text = "sincronizando"
        Me.lblEvolucion.Visible = False
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(19, 66)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(52, 17)
        Me.LabelX2.TabIndex = 49
        Me.LabelX2.Text = "Estacion"
        '
        'cbEstacion
        '
        Me.cbEstacion.DisplayMember = "Text"
        Me.cbEstacion.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbEstacion.FormattingEnabled = True
        Me.cbEstacion.ItemHeight = 14
        Me.cbEstacion.Location = New System.Drawing.Point(79, 63)
        Me.cbEstacion.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEstacion.Name = "cbEstacion"
        Me.cbEstacion.Size = New System.Drawing.Size(174, 20)
        Me.cbEstacion.TabIndex = 48
        '
        'lblUltimaSincro
        '
        Me.lblUltimaSincro.AutoSize = True
        Me.lblUltimaSincro.Location = New System.Drawing.Point(16, 283)
        Me.lblUltimaSincro.Margin = New System.Windows.Forms.Padding(4)
        Me.lblUltimaSincro.Name = "lblUltimaSincro"
        Me.lblUltimaSincro.Size = New System.Drawing.Size(129, 17)
        Me.lblUltimaSincro.TabIndex = 47
        Me.lblUltimaSincro.Text = "Ultima sincronizacion:"
        '
        'lblLog
        '
        Me.lblLog.AutoSize = True
        Me.lblLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLog.ForeColor = System.Drawing.Color.Blue
        Me.lblLog.Location = New System.Drawing.Point(281, 313)
        Me.lblLog.Margin = New System.Windows.Forms.Padding(4)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Size = New System.Drawing.Size(125, 21)
        Me.lblLog.TabIndex = 46
        Me.lblLog.Text = "Log ultma sincro"
        '
        'LabelX22
        '
        Me.LabelX22.AutoSize = True
        Me.LabelX22.Location = New System.Drawing.Point(16, 189)
        Me.LabelX22.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(67, 17)
        Me.LabelX22.TabIndex = 45
        Me.LabelX22.Text = "Frecuencia"
        '
        'txtFrecuenciaCantidad
        '
        Me.txtFrecuenciaCantidad.Border.Class = "TextBoxBorder"
        Me.txtFrecuenciaCantidad.Location = New System.Drawing.Point(95, 185)
        Me.txtFrecuenciaCantidad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFrecuenciaCantidad.Name = "txtFrecuenciaCantidad"
        Me.txtFrecuenciaCantidad.Size = New System.Drawing.Size(61, 22)
        Me.txtFrecuenciaCantidad.TabIndex = 44
        '
        'cbFrecuenciaTipo
        '
        Me.cbFrecuenciaTipo.DisplayMember = "Text"
        Me.cbFrecuenciaTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbFrecuenciaTipo.FormattingEnabled = True
        Me.cbFrecuenciaTipo.ItemHeight = 14
        Me.cbFrecuenciaTipo.Location = New System.Drawing.Point(164, 187)
        Me.cbFrecuenciaTipo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFrecuenciaTipo.Name = "cbFrecuenciaTipo"
        Me.cbFrecuenciaTipo.Size = New System.Drawing.Size(105, 20)
        Me.cbFrecuenciaTipo.TabIndex = 43
        '
        'LabelX21
        '
        Me.LabelX21.AutoSize = True
        Me.LabelX21.Location = New System.Drawing.Point(170, 158)
        Me.LabelX21.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(66, 17)
        Me.LabelX21.TabIndex = 42
        Me.LabelX21.Text = "Hora hasta"
        '
        'txtHasta
        '
        Me.txtHasta.Border.Class = "TextBoxBorder"
        Me.txtHasta.Location = New System.Drawing.Point(239, 155)
        Me.txtHasta.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHasta.Name = "txtHasta"
        Me.txtHasta.Size = New System.Drawing.Size(61, 22)
        Me.txtHasta.TabIndex = 41
        '
        'LabelX20
        '
        Me.LabelX20.AutoSize = True
        Me.LabelX20.Location = New System.Drawing.Point(16, 158)
        Me.LabelX20.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(70, 17)
        Me.LabelX20.TabIndex = 40
        Me.LabelX20.Text = "Hora desde"
        '
        'txtDesde
        '
        Me.txtDesde.Border.Class = "TextBoxBorder"
        Me.txtDesde.Location = New System.Drawing.Point(95, 154)
        Me.txtDesde.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDesde.Name = "txtDesde"
        Me.txtDesde.Size = New System.Drawing.Size(61, 22)
        Me.txtDesde.TabIndex = 39
        '
        'txtArchivo
        '
        Me.txtArchivo.Border.Class = "TextBoxBorder"
        Me.txtArchivo.Location = New System.Drawing.Point(19, 118)
        Me.txtArchivo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtArchivo.Name = "txtArchivo"
        Me.txtArchivo.Size = New System.Drawing.Size(377, 22)
        Me.txtArchivo.TabIndex = 38
        '
        'lblServerBD
        '
        Me.lblServerBD.AutoSize = True
        Me.lblServerBD.Location = New System.Drawing.Point(19, 98)
        Me.lblServerBD.Margin = New System.Windows.Forms.Padding(4)
        Me.lblServerBD.Name = "lblServerBD"
        Me.lblServerBD.Size = New System.Drawing.Size(150, 17)
        Me.lblServerBD.TabIndex = 37
        Me.lblServerBD.Text = "Archivo de sincronizacion"
        '
        'btnBuscar
        '
        Me.btnBuscar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBuscar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnBuscar.Image = My.Resources.Resources.buscar3
        Me.btnBuscar.ImageFixedSize = New System.Drawing.Size(20, 20)
        Me.btnBuscar.Location = New System.Drawing.Point(398, 118)
        Me.btnBuscar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(35, 23)
        Me.btnBuscar.TabIndex = 36
        '
        'chkAutomatico
        '
        Me.chkAutomatico.AutoSize = True
        Me.chkAutomatico.Location = New System.Drawing.Point(19, 36)
        Me.chkAutomatico.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAutomatico.Name = "chkAutomatico"
        Me.chkAutomatico.Size = New System.Drawing.Size(212, 17)
        Me.chkAutomatico.TabIndex = 1
        Me.chkAutomatico.Text = "Sincronizacion automatica activa"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(448, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripLabel2.Text = "Parametros de sincronizacion"
        '
        'formPersonasSincronizacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(609, 351)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "formPersonasSincronizacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sincronizacion de personas manual y automatico."
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnGrabar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSincronizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkAutomatico As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtArchivo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblServerBD As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnBuscar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtFrecuenciaCantidad As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cbFrecuenciaTipo As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtHasta As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtDesde As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblLog As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblEvolucion As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbEstacion As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblUltimaSincro As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkAccesos As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkAsistencia As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents lblProximaSincro As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSincroDigitosLegajo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
End Class
