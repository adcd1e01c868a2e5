<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEnvioReportes
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvEnvios = New System.Windows.Forms.ListView()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.lblPlantilla = New System.Windows.Forms.Label()
        Me.lblMail = New System.Windows.Forms.Label()
        Me.lblHoraEnvio = New System.Windows.Forms.Label()
        Me.lblDiaEnvio = New System.Windows.Forms.Label()
        Me.lblDiasDesde = New System.Windows.Forms.Label()
        Me.lblDiasHasta = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.cbPlantilla = New System.Windows.Forms.ComboBox()
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.txtHoraEnvio = New System.Windows.Forms.TextBox()
        Me.txtDiaEnvio = New System.Windows.Forms.TextBox()
        Me.chkLunes = New System.Windows.Forms.CheckBox()
        Me.chkMartes = New System.Windows.Forms.CheckBox()
        Me.chkMiercoles = New System.Windows.Forms.CheckBox()
        Me.chkJueves = New System.Windows.Forms.CheckBox()
        Me.chkViernes = New System.Windows.Forms.CheckBox()
        Me.chkSabado = New System.Windows.Forms.CheckBox()
        Me.chkDomingo = New System.Windows.Forms.CheckBox()
        Me.chkMesAnterior = New System.Windows.Forms.CheckBox()
        Me.txtDiasDesde = New System.Windows.Forms.TextBox()
        Me.txtDiasHasta = New System.Windows.Forms.TextBox()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lvEnvios.Location = New System.Drawing.Point(12, 12)
        Me.lvEnvios.Name = "lvEnvios"
        Me.lvEnvios.Size = New System.Drawing.Size(300, 360)
        Me.lvEnvios.FullRowSelect = True
        Me.lvEnvios.HideSelection = False
        Me.lvEnvios.MultiSelect = False
        Me.lvEnvios.View = System.Windows.Forms.View.Details
        Me.lblDescripcion.Location = New System.Drawing.Point(330, 15)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(200, 20)
        Me.lblDescripcion.Text = "Descripcion"
        Me.lblPlantilla.Location = New System.Drawing.Point(330, 45)
        Me.lblPlantilla.Name = "lblPlantilla"
        Me.lblPlantilla.Size = New System.Drawing.Size(200, 20)
        Me.lblPlantilla.Text = "Plantilla"
        Me.lblMail.Location = New System.Drawing.Point(330, 75)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Size = New System.Drawing.Size(200, 20)
        Me.lblMail.Text = "Mail"
        Me.lblHoraEnvio.Location = New System.Drawing.Point(330, 105)
        Me.lblHoraEnvio.Name = "lblHoraEnvio"
        Me.lblHoraEnvio.Size = New System.Drawing.Size(200, 20)
        Me.lblHoraEnvio.Text = "Hora de envio"
        Me.lblDiaEnvio.Location = New System.Drawing.Point(330, 135)
        Me.lblDiaEnvio.Name = "lblDiaEnvio"
        Me.lblDiaEnvio.Size = New System.Drawing.Size(200, 20)
        Me.lblDiaEnvio.Text = "Dia del mes (0: por dia de semana)"
        Me.lblDiasDesde.Location = New System.Drawing.Point(330, 255)
        Me.lblDiasDesde.Name = "lblDiasDesde"
        Me.lblDiasDesde.Size = New System.Drawing.Size(200, 20)
        Me.lblDiasDesde.Text = "Desde (dias atras)"
        Me.lblDiasHasta.Location = New System.Drawing.Point(330, 285)
        Me.lblDiasHasta.Name = "lblDiasHasta"
        Me.lblDiasHasta.Size = New System.Drawing.Size(200, 20)
        Me.lblDiasHasta.Text = "Hasta (dias atras)"
        Me.txtDescripcion.Location = New System.Drawing.Point(540, 12)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(220, 20)
        Me.txtDescripcion.MaxLength = 25
        Me.cbPlantilla.Location = New System.Drawing.Point(540, 42)
        Me.cbPlantilla.Name = "cbPlantilla"
        Me.cbPlantilla.Size = New System.Drawing.Size(220, 21)
        Me.cbPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtMail.Location = New System.Drawing.Point(540, 72)
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(220, 20)
        Me.txtMail.MaxLength = 30
        Me.txtHoraEnvio.Location = New System.Drawing.Point(540, 102)
        Me.txtHoraEnvio.Name = "txtHoraEnvio"
        Me.txtHoraEnvio.Size = New System.Drawing.Size(60, 20)
        Me.txtDiaEnvio.Location = New System.Drawing.Point(540, 132)
        Me.txtDiaEnvio.Name = "txtDiaEnvio"
        Me.txtDiaEnvio.Size = New System.Drawing.Size(60, 20)
        Me.chkLunes.Location = New System.Drawing.Point(330, 165)
        Me.chkLunes.Name = "chkLunes"
        Me.chkLunes.Size = New System.Drawing.Size(105, 24)
        Me.chkLunes.Text = "Lunes"
        Me.chkMartes.Location = New System.Drawing.Point(440, 165)
        Me.chkMartes.Name = "chkMartes"
        Me.chkMartes.Size = New System.Drawing.Size(105, 24)
        Me.chkMartes.Text = "Martes"
        Me.chkMiercoles.Location = New System.Drawing.Point(550, 165)
        Me.chkMiercoles.Name = "chkMiercoles"
        Me.chkMiercoles.Size = New System.Drawing.Size(105, 24)
        Me.chkMiercoles.Text = "Miercoles"
        Me.chkJueves.Location = New System.Drawing.Point(660, 165)
        Me.chkJueves.Name = "chkJueves"
        Me.chkJueves.Size = New System.Drawing.Size(105, 24)
        Me.chkJueves.Text = "Jueves"
        Me.chkViernes.Location = New System.Drawing.Point(330, 193)
        Me.chkViernes.Name = "chkViernes"
        Me.chkViernes.Size = New System.Drawing.Size(105, 24)
        Me.chkViernes.Text = "Viernes"
        Me.chkSabado.Location = New System.Drawing.Point(440, 193)
        Me.chkSabado.Name = "chkSabado"
        Me.chkSabado.Size = New System.Drawing.Size(105, 24)
        Me.chkSabado.Text = "Sabado"
        Me.chkDomingo.Location = New System.Drawing.Point(550, 193)
        Me.chkDomingo.Name = "chkDomingo"
        Me.chkDomingo.Size = New System.Drawing.Size(105, 24)
        Me.chkDomingo.Text = "Domingo"
        Me.chkMesAnterior.Location = New System.Drawing.Point(330, 225)
        Me.chkMesAnterior.Name = "chkMesAnterior"
        Me.chkMesAnterior.Size = New System.Drawing.Size(200, 24)
        Me.chkMesAnterior.Text = "Mes anterior"
        Me.txtDiasDesde.Location = New System.Drawing.Point(540, 252)
        Me.txtDiasDesde.Name = "txtDiasDesde"
        Me.txtDiasDesde.Size = New System.Drawing.Size(60, 20)
        Me.txtDiasHasta.Location = New System.Drawing.Point(540, 282)
        Me.txtDiasHasta.Name = "txtDiasHasta"
        Me.txtDiasHasta.Size = New System.Drawing.Size(60, 20)
        Me.btnNuevo.Location = New System.Drawing.Point(500, 340)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(85, 30)
        Me.btnNuevo.Text = "Nuevo"
        Me.btnGrabar.Location = New System.Drawing.Point(590, 340)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(85, 30)
        Me.btnGrabar.Text = "Grabar"
        Me.btnSalir.Location = New System.Drawing.Point(680, 340)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(85, 30)
        Me.btnSalir.Text = "Salir"
        Me.ClientSize = New System.Drawing.Size(780, 385)
        Me.Controls.Add(Me.lvEnvios)
        Me.Controls.Add(Me.lblDescripcion)
        Me.Controls.Add(Me.lblPlantilla)
        Me.Controls.Add(Me.lblMail)
        Me.Controls.Add(Me.lblHoraEnvio)
        Me.Controls.Add(Me.lblDiaEnvio)
        Me.Controls.Add(Me.lblDiasDesde)
        Me.Controls.Add(Me.lblDiasHasta)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.cbPlantilla)
        Me.Controls.Add(Me.txtMail)
        Me.Controls.Add(Me.txtHoraEnvio)
        Me.Controls.Add(Me.txtDiaEnvio)
        Me.Controls.Add(Me.chkLunes)
        Me.Controls.Add(Me.chkMartes)
        Me.Controls.Add(Me.chkMiercoles)
        Me.Controls.Add(Me.chkJueves)
        Me.Controls.Add(Me.chkViernes)
        Me.Controls.Add(Me.chkSabado)
        Me.Controls.Add(Me.chkDomingo)
        Me.Controls.Add(Me.chkMesAnterior)
        Me.Controls.Add(Me.txtDiasDesde)
        Me.Controls.Add(Me.txtDiasHasta)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.btnGrabar)
        Me.Controls.Add(Me.btnSalir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FormEnvioReportes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Envio automatico de reportes"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lvEnvios As System.Windows.Forms.ListView
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblPlantilla As System.Windows.Forms.Label
    Friend WithEvents lblMail As System.Windows.Forms.Label
    Friend WithEvents lblHoraEnvio As System.Windows.Forms.Label
    Friend WithEvents lblDiaEnvio As System.Windows.Forms.Label
    Friend WithEvents lblDiasDesde As System.Windows.Forms.Label
    Friend WithEvents lblDiasHasta As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents cbPlantilla As System.Windows.Forms.ComboBox
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents txtHoraEnvio As System.Windows.Forms.TextBox
    Friend WithEvents txtDiaEnvio As System.Windows.Forms.TextBox
    Friend WithEvents chkLunes As System.Windows.Forms.CheckBox
    Friend WithEvents chkMartes As System.Windows.Forms.CheckBox
    Friend WithEvents chkMiercoles As System.Windows.Forms.CheckBox
    Friend WithEvents chkJueves As System.Windows.Forms.CheckBox
    Friend WithEvents chkViernes As System.Windows.Forms.CheckBox
    Friend WithEvents chkSabado As System.Windows.Forms.CheckBox
    Friend WithEvents chkDomingo As System.Windows.Forms.CheckBox
    Friend WithEvents chkMesAnterior As System.Windows.Forms.CheckBox
    Friend WithEvents txtDiasDesde As System.Windows.Forms.TextBox
    Friend WithEvents txtDiasHasta As System.Windows.Forms.TextBox
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
End Class
