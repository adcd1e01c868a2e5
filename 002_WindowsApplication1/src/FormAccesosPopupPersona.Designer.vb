<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAccesosPopupPersona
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
        Me.PanelParametros = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.lblEvento = New System.Windows.Forms.ToolStripLabel()
        Me.lblPersona = New DevComponents.DotNetBar.LabelX()
        Me.lblLegajo = New DevComponents.DotNetBar.LabelX()
        Me.lblTarjeta = New DevComponents.DotNetBar.LabelX()
        Me.lblReloj = New DevComponents.DotNetBar.LabelX()
        Me.lblFechaHora = New DevComponents.DotNetBar.LabelX()
        Me.PanelParametros.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelParametros
        '
        Me.PanelParametros.BackColor = System.Drawing.Color.Silver
        Me.PanelParametros.Controls.Add(Me.lblFechaHora)
        Me.PanelParametros.Controls.Add(Me.lblReloj)
        Me.PanelParametros.Controls.Add(Me.lblTarjeta)
        Me.PanelParametros.Controls.Add(Me.lblLegajo)
        Me.PanelParametros.Controls.Add(Me.lblPersona)
        Me.PanelParametros.Controls.Add(Me.PictureBox1)
        Me.PanelParametros.Controls.Add(Me.ToolStrip2)
        Me.PanelParametros.Location = New System.Drawing.Point(10, 8)
        Me.PanelParametros.Name = "PanelParametros"
        Me.PanelParametros.Size = New System.Drawing.Size(395, 222)
        Me.PanelParametros.TabIndex = 43
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(8, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(189, 186)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblEvento})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(395, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'lblEvento
        '
        Me.lblEvento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblEvento.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblEvento.Name = "lblEvento"
        Me.lblEvento.Size = New System.Drawing.Size(67, 22)
        Me.lblEvento.Text = "Ingresante"
        '
        'lblPersona
        '
        Me.lblPersona.AutoSize = True
        Me.lblPersona.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPersona.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblPersona.Location = New System.Drawing.Point(212, 41)
        Me.lblPersona.Name = "lblPersona"
        Me.lblPersona.Size = New System.Drawing.Size(54, 18)
        Me.lblPersona.TabIndex = 2
        Me.lblPersona.Text = "Persona"
        '
        'lblLegajo
        '
        Me.lblLegajo.AutoSize = True
        Me.lblLegajo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegajo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblLegajo.Location = New System.Drawing.Point(212, 65)
        Me.lblLegajo.Name = "lblLegajo"
        Me.lblLegajo.Size = New System.Drawing.Size(40, 18)
        Me.lblLegajo.TabIndex = 3
        Me.lblLegajo.Text = "legajo"
        '
        'lblTarjeta
        '
        Me.lblTarjeta.AutoSize = True
        Me.lblTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTarjeta.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblTarjeta.Location = New System.Drawing.Point(212, 89)
        Me.lblTarjeta.Name = "lblTarjeta"
        Me.lblTarjeta.Size = New System.Drawing.Size(41, 18)
        Me.lblTarjeta.TabIndex = 4
        Me.lblTarjeta.Text = "tarjeta"
        '
        'lblReloj
        '
        Me.lblReloj.AutoSize = True
        Me.lblReloj.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReloj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblReloj.Location = New System.Drawing.Point(212, 113)
        Me.lblReloj.Name = "lblReloj"
        Me.lblReloj.Size = New System.Drawing.Size(36, 18)
        Me.lblReloj.TabIndex = 5
        Me.lblReloj.Text = "REloj"
        '
        'lblFechaHora
        '
        Me.lblFechaHora.AutoSize = True
        Me.lblFechaHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaHora.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFechaHora.Location = New System.Drawing.Point(212, 137)
        Me.lblFechaHora.Name = "lblFechaHora"
        Me.lblFechaHora.Size = New System.Drawing.Size(64, 18)
        Me.lblFechaHora.TabIndex = 6
        Me.lblFechaHora.Text = "fechahora"
        '
        'FormAccesosPopupPersona
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 238)
        Me.Controls.Add(Me.PanelParametros)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAccesosPopupPersona"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.PanelParametros.ResumeLayout(False)
        Me.PanelParametros.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelParametros As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblEvento As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblLegajo As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblPersona As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblFechaHora As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblReloj As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTarjeta As DevComponents.DotNetBar.LabelX
End Class
