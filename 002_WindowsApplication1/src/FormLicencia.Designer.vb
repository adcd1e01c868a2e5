<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLicencia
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
        Me.panelGenerarSemilla = New System.Windows.Forms.Panel()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.txtMail = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.txtTelefono = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtContacto = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.txtCliente = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.chkMail = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.btnGenerarSemilla = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLeerSemilla = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.panelLeerRenovaion = New System.Windows.Forms.Panel()
        Me.btnBuscar = New DevComponents.DotNetBar.ButtonX()
        Me.txtArchivo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblVigencia = New DevComponents.DotNetBar.LabelX()
        Me.lblProducto = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblLegajos = New DevComponents.DotNetBar.LabelX()
        Me.panelGenerarSemilla.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.panelLeerRenovaion.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelGenerarSemilla
        '
        Me.panelGenerarSemilla.BackColor = System.Drawing.SystemColors.Control
        Me.panelGenerarSemilla.Controls.Add(Me.LabelX5)
        Me.panelGenerarSemilla.Controls.Add(Me.txtMail)
        Me.panelGenerarSemilla.Controls.Add(Me.LabelX4)
        Me.panelGenerarSemilla.Controls.Add(Me.txtTelefono)
        Me.panelGenerarSemilla.Controls.Add(Me.LabelX3)
        Me.panelGenerarSemilla.Controls.Add(Me.txtContacto)
        Me.panelGenerarSemilla.Controls.Add(Me.LabelX2)
        Me.panelGenerarSemilla.Controls.Add(Me.txtCliente)
        Me.panelGenerarSemilla.Controls.Add(Me.ToolStrip3)
        Me.panelGenerarSemilla.Controls.Add(Me.chkMail)
        Me.panelGenerarSemilla.Location = New System.Drawing.Point(12, 12)
        Me.panelGenerarSemilla.Name = "panelGenerarSemilla"
        Me.panelGenerarSemilla.Size = New System.Drawing.Size(335, 177)
        Me.panelGenerarSemilla.TabIndex = 3
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Location = New System.Drawing.Point(16, 144)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(34, 15)
        Me.LabelX5.TabIndex = 11
        Me.LabelX5.Text = "E-mail"
        '
        'txtMail
        '
        '
        '
        '
        Me.txtMail.Border.Class = "TextBoxBorder"
        Me.txtMail.Location = New System.Drawing.Point(69, 139)
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(244, 20)
        Me.txtMail.TabIndex = 10
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(16, 118)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(45, 15)
        Me.LabelX4.TabIndex = 9
        Me.LabelX4.Text = "Telefono"
        '
        'txtTelefono
        '
        '
        '
        '
        Me.txtTelefono.Border.Class = "TextBoxBorder"
        Me.txtTelefono.Location = New System.Drawing.Point(69, 113)
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(244, 20)
        Me.txtTelefono.TabIndex = 8
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(16, 92)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(47, 15)
        Me.LabelX3.TabIndex = 7
        Me.LabelX3.Text = "Contacto"
        '
        'txtContacto
        '
        '
        '
        '
        Me.txtContacto.Border.Class = "TextBoxBorder"
        Me.txtContacto.Location = New System.Drawing.Point(69, 87)
        Me.txtContacto.Name = "txtContacto"
        Me.txtContacto.Size = New System.Drawing.Size(244, 20)
        Me.txtContacto.TabIndex = 6
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(16, 66)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(37, 15)
        Me.LabelX2.TabIndex = 5
        Me.LabelX2.Text = "Cliente"
        '
        'txtCliente
        '
        '
        '
        '
        Me.txtCliente.Border.Class = "TextBoxBorder"
        Me.txtCliente.Location = New System.Drawing.Point(69, 61)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(244, 20)
        Me.txtCliente.TabIndex = 2
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(335, 25)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(247, 22)
        Me.ToolStripLabel3.Text = "Generar credenciales de la llave de proteccion"
        '
        'chkMail
        '
        Me.chkMail.Location = New System.Drawing.Point(16, 32)
        Me.chkMail.Name = "chkMail"
        Me.chkMail.Size = New System.Drawing.Size(202, 23)
        Me.chkMail.TabIndex = 1
        Me.chkMail.Text = "Enviar credenciales por mail"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ToolStrip4)
        Me.Panel4.Location = New System.Drawing.Point(353, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(123, 331)
        Me.Panel4.TabIndex = 4
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGenerarSemilla, Me.ToolStripSeparator1, Me.btnLeerSemilla, Me.ToolStripSeparator2, Me.btnSalir})
        Me.ToolStrip4.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(120, 331)
        Me.ToolStrip4.TabIndex = 0
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'btnGenerarSemilla
        '
        Me.btnGenerarSemilla.Image = My.Resources.Resources.candado6
        Me.btnGenerarSemilla.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGenerarSemilla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGenerarSemilla.Name = "btnGenerarSemilla"
        Me.btnGenerarSemilla.Size = New System.Drawing.Size(118, 77)
        Me.btnGenerarSemilla.Text = "Generar credenciales"
        Me.btnGenerarSemilla.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGenerarSemilla.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(118, 6)
        '
        'btnLeerSemilla
        '
        Me.btnLeerSemilla.Image = My.Resources.Resources.candado3
        Me.btnLeerSemilla.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLeerSemilla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLeerSemilla.Name = "btnLeerSemilla"
        Me.btnLeerSemilla.Size = New System.Drawing.Size(118, 75)
        Me.btnLeerSemilla.Text = "Renovar licencia"
        Me.btnLeerSemilla.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(118, 6)
        '
        'btnSalir
        '
        Me.btnSalir.Image = My.Resources.Resources.salir11
        Me.btnSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(118, 64)
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'panelLeerRenovaion
        '
        Me.panelLeerRenovaion.BackColor = System.Drawing.SystemColors.Control
        Me.panelLeerRenovaion.Controls.Add(Me.btnBuscar)
        Me.panelLeerRenovaion.Controls.Add(Me.txtArchivo)
        Me.panelLeerRenovaion.Controls.Add(Me.LabelX1)
        Me.panelLeerRenovaion.Controls.Add(Me.ToolStrip2)
        Me.panelLeerRenovaion.Location = New System.Drawing.Point(12, 195)
        Me.panelLeerRenovaion.Name = "panelLeerRenovaion"
        Me.panelLeerRenovaion.Size = New System.Drawing.Size(335, 83)
        Me.panelLeerRenovaion.TabIndex = 5
        '
        'btnBuscar
        '
        Me.btnBuscar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBuscar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnBuscar.Location = New System.Drawing.Point(291, 56)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(22, 18)
        Me.btnBuscar.TabIndex = 7
        Me.btnBuscar.Text = ". . ."
        '
        'txtArchivo
        '
        '
        '
        '
        Me.txtArchivo.Border.Class = "TextBoxBorder"
        Me.txtArchivo.Location = New System.Drawing.Point(16, 56)
        Me.txtArchivo.Name = "txtArchivo"
        Me.txtArchivo.Size = New System.Drawing.Size(269, 20)
        Me.txtArchivo.TabIndex = 6
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(16, 35)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(172, 15)
        Me.LabelX1.TabIndex = 4
        Me.LabelX1.Text = "Archivo con renovacion de licencia"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(335, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripLabel2.Text = "Leer renovacion de licencia"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.lblLegajos)
        Me.Panel1.Controls.Add(Me.lblVigencia)
        Me.Panel1.Controls.Add(Me.lblProducto)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(12, 284)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(335, 59)
        Me.Panel1.TabIndex = 6
        '
        'lblVigencia
        '
        Me.lblVigencia.AutoSize = True
        Me.lblVigencia.Location = New System.Drawing.Point(182, 27)
        Me.lblVigencia.Name = "lblVigencia"
        Me.lblVigencia.Size = New System.Drawing.Size(56, 15)
        Me.lblVigencia.TabIndex = 6
        Me.lblVigencia.Text = "lblVigencia"
        '
        'lblProducto
        '
        Me.lblProducto.AutoSize = True
        Me.lblProducto.Location = New System.Drawing.Point(16, 27)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(58, 15)
        Me.lblProducto.TabIndex = 5
        Me.lblProducto.Text = "lblProducto"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(335, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(131, 22)
        Me.ToolStripLabel1.Text = "Informacion de licencia"
        '
        'lblLegajos
        '
        Me.lblLegajos.AutoSize = True
        Me.lblLegajos.Location = New System.Drawing.Point(182, 43)
        Me.lblLegajos.Name = "lblLegajos"
        Me.lblLegajos.Size = New System.Drawing.Size(43, 15)
        Me.lblLegajos.TabIndex = 7
        '
        'FormLicencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 347)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panelLeerRenovaion)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.panelGenerarSemilla)
        Me.Name = "FormLicencia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activar / Renovar licencia"
        Me.panelGenerarSemilla.ResumeLayout(False)
        Me.panelGenerarSemilla.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.panelLeerRenovaion.ResumeLayout(False)
        Me.panelLeerRenovaion.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelGenerarSemilla As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnGenerarSemilla As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLeerSemilla As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelLeerRenovaion As System.Windows.Forms.Panel
    Friend WithEvents chkMail As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnBuscar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtArchivo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtCliente As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtContacto As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtTelefono As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblVigencia As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblProducto As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtMail As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblLegajos As DevComponents.DotNetBar.LabelX
End Class
