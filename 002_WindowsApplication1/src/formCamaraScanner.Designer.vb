<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formCamaraScanner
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
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblNacionalidad = New System.Windows.Forms.Label()
        Me.lblVencimiento = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblVencido = New System.Windows.Forms.Label()
        Me.chkAjustarImagen = New System.Windows.Forms.CheckBox()
        Me.lblEmision = New System.Windows.Forms.Label()
        Me.lblNacimiento = New System.Windows.Forms.Label()
        Me.lblEjemplar = New System.Windows.Forms.Label()
        Me.lblDoc = New System.Windows.Forms.Label()
        Me.lblSexo = New System.Windows.Forms.Label()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.lblApellido = New System.Windows.Forms.Label()
        Me.lblTramite = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnScanner = New System.Windows.Forms.Button()
        Me.cbCamaras = New System.Windows.Forms.ComboBox()
        Me.pbScanner = New System.Windows.Forms.PictureBox()
        Me.timerBegin = New System.Windows.Forms.Timer(Me.components)
        Me.btnOperacion = New System.Windows.Forms.Button()
        CType(Me.pbScanner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 17)
        Me.Label13.TabIndex = 56
        Me.Label13.Text = "Elija una camara"
        '
        'lblNacionalidad
        '
        Me.lblNacionalidad.AutoSize = True
        Me.lblNacionalidad.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblNacionalidad.Location = New System.Drawing.Point(614, 246)
        Me.lblNacionalidad.Name = "lblNacionalidad"
        Me.lblNacionalidad.Size = New System.Drawing.Size(0, 17)
        Me.lblNacionalidad.TabIndex = 55
        '
        'lblVencimiento
        '
        Me.lblVencimiento.AutoSize = True
        Me.lblVencimiento.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblVencimiento.Location = New System.Drawing.Point(614, 221)
        Me.lblVencimiento.Name = "lblVencimiento"
        Me.lblVencimiento.Size = New System.Drawing.Size(0, 17)
        Me.lblVencimiento.TabIndex = 54
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(477, 246)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 17)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "Nacionalidad"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(477, 221)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(126, 17)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "Fecha vencimiento"
        '
        'lblVencido
        '
        Me.lblVencido.AutoSize = True
        Me.lblVencido.ForeColor = System.Drawing.Color.Red
        Me.lblVencido.Location = New System.Drawing.Point(832, 121)
        Me.lblVencido.Name = "lblVencido"
        Me.lblVencido.Size = New System.Drawing.Size(69, 17)
        Me.lblVencido.TabIndex = 51
        Me.lblVencido.Text = "VENCIDO"
        Me.lblVencido.Visible = False
        '
        'chkAjustarImagen
        '
        Me.chkAjustarImagen.AutoSize = True
        Me.chkAjustarImagen.Location = New System.Drawing.Point(12, 275)
        Me.chkAjustarImagen.Name = "chkAjustarImagen"
        Me.chkAjustarImagen.Size = New System.Drawing.Size(119, 21)
        Me.chkAjustarImagen.TabIndex = 50
        Me.chkAjustarImagen.Text = "Ajustar a vista"
        Me.chkAjustarImagen.UseVisualStyleBackColor = True
        '
        'lblEmision
        '
        Me.lblEmision.AutoSize = True
        Me.lblEmision.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblEmision.Location = New System.Drawing.Point(614, 194)
        Me.lblEmision.Name = "lblEmision"
        Me.lblEmision.Size = New System.Drawing.Size(0, 17)
        Me.lblEmision.TabIndex = 49
        '
        'lblNacimiento
        '
        Me.lblNacimiento.AutoSize = True
        Me.lblNacimiento.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblNacimiento.Location = New System.Drawing.Point(614, 168)
        Me.lblNacimiento.Name = "lblNacimiento"
        Me.lblNacimiento.Size = New System.Drawing.Size(0, 17)
        Me.lblNacimiento.TabIndex = 48
        '
        'lblEjemplar
        '
        Me.lblEjemplar.AutoSize = True
        Me.lblEjemplar.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblEjemplar.Location = New System.Drawing.Point(614, 144)
        Me.lblEjemplar.Name = "lblEjemplar"
        Me.lblEjemplar.Size = New System.Drawing.Size(0, 17)
        Me.lblEjemplar.TabIndex = 47
        '
        'lblDoc
        '
        Me.lblDoc.AutoSize = True
        Me.lblDoc.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblDoc.Location = New System.Drawing.Point(614, 121)
        Me.lblDoc.Name = "lblDoc"
        Me.lblDoc.Size = New System.Drawing.Size(0, 17)
        Me.lblDoc.TabIndex = 46
        '
        'lblSexo
        '
        Me.lblSexo.AutoSize = True
        Me.lblSexo.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblSexo.Location = New System.Drawing.Point(614, 94)
        Me.lblSexo.Name = "lblSexo"
        Me.lblSexo.Size = New System.Drawing.Size(0, 17)
        Me.lblSexo.TabIndex = 45
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblNombre.Location = New System.Drawing.Point(614, 68)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(0, 17)
        Me.lblNombre.TabIndex = 44
        '
        'lblApellido
        '
        Me.lblApellido.AutoSize = True
        Me.lblApellido.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblApellido.Location = New System.Drawing.Point(614, 44)
        Me.lblApellido.Name = "lblApellido"
        Me.lblApellido.Size = New System.Drawing.Size(0, 17)
        Me.lblApellido.TabIndex = 43
        '
        'lblTramite
        '
        Me.lblTramite.AutoSize = True
        Me.lblTramite.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblTramite.Location = New System.Drawing.Point(614, 21)
        Me.lblTramite.Name = "lblTramite"
        Me.lblTramite.Size = New System.Drawing.Size(0, 17)
        Me.lblTramite.TabIndex = 42
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(477, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 17)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Fecha emision"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(477, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 17)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Fecha Nacimiento"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(477, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 17)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Ejemplar"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(477, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 17)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Nro Documento"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(477, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 17)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Sexo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(477, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 17)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Nombre"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(477, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 17)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Apellido"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(477, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 17)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Nro Tramite"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 308)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 17)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'btnScanner
        '
        Me.btnScanner.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.btnScanner.Location = New System.Drawing.Point(327, 275)
        Me.btnScanner.Name = "btnScanner"
        Me.btnScanner.Size = New System.Drawing.Size(109, 30)
        Me.btnScanner.TabIndex = 32
        Me.btnScanner.Text = "SCANEAR"
        Me.btnScanner.UseVisualStyleBackColor = True
        '
        'cbCamaras
        '
        Me.cbCamaras.Enabled = False
        Me.cbCamaras.FormattingEnabled = True
        Me.cbCamaras.Location = New System.Drawing.Point(155, 14)
        Me.cbCamaras.Name = "cbCamaras"
        Me.cbCamaras.Size = New System.Drawing.Size(281, 24)
        Me.cbCamaras.TabIndex = 30
        '
        'pbScanner
        '
        Me.pbScanner.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.pbScanner.Location = New System.Drawing.Point(12, 44)
        Me.pbScanner.Name = "pbScanner"
        Me.pbScanner.Size = New System.Drawing.Size(424, 224)
        Me.pbScanner.TabIndex = 31
        Me.pbScanner.TabStop = False
        '
        'timerBegin
        '
        Me.timerBegin.Interval = 200
        '
        'btnOperacion
        '
        Me.btnOperacion.AutoSize = True
        Me.btnOperacion.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.btnOperacion.Location = New System.Drawing.Point(532, 275)
        Me.btnOperacion.Name = "btnOperacion"
        Me.btnOperacion.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOperacion.Size = New System.Drawing.Size(321, 30)
        Me.btnOperacion.TabIndex = 57
        Me.btnOperacion.Text = "Cerrar"
        Me.btnOperacion.UseVisualStyleBackColor = True
        '
        'formCamaraScanner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(977, 325)
        Me.Controls.Add(Me.btnOperacion)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblNacionalidad)
        Me.Controls.Add(Me.lblVencimiento)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblVencido)
        Me.Controls.Add(Me.chkAjustarImagen)
        Me.Controls.Add(Me.lblEmision)
        Me.Controls.Add(Me.lblNacimiento)
        Me.Controls.Add(Me.lblEjemplar)
        Me.Controls.Add(Me.lblDoc)
        Me.Controls.Add(Me.lblSexo)
        Me.Controls.Add(Me.lblNombre)
        Me.Controls.Add(Me.lblApellido)
        Me.Controls.Add(Me.lblTramite)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnScanner)
        Me.Controls.Add(Me.pbScanner)
        Me.Controls.Add(Me.cbCamaras)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formCamaraScanner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "formCamaraScanner"
        CType(Me.pbScanner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblNacionalidad As System.Windows.Forms.Label
    Friend WithEvents lblVencimiento As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblVencido As System.Windows.Forms.Label
    Friend WithEvents chkAjustarImagen As System.Windows.Forms.CheckBox
    Friend WithEvents lblEmision As System.Windows.Forms.Label
    Friend WithEvents lblNacimiento As System.Windows.Forms.Label
    Friend WithEvents lblEjemplar As System.Windows.Forms.Label
    Friend WithEvents lblDoc As System.Windows.Forms.Label
    Friend WithEvents lblSexo As System.Windows.Forms.Label
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents lblApellido As System.Windows.Forms.Label
    Friend WithEvents lblTramite As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnScanner As System.Windows.Forms.Button
    Friend WithEvents pbScanner As System.Windows.Forms.PictureBox
    Friend WithEvents cbCamaras As System.Windows.Forms.ComboBox
    Friend WithEvents timerBegin As System.Windows.Forms.Timer
    Friend WithEvents btnOperacion As System.Windows.Forms.Button
End Class
