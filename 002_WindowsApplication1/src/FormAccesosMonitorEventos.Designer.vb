<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAccesosMonitorEventos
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
        Me.panelBotonera = New System.Windows.Forms.Panel()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.cbEstaciones = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.chkAccesos = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkFoto = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.intEventos = New DevComponents.Editors.IntegerInput()
        Me.intRefresco = New DevComponents.Editors.IntegerInput()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.chkTarjeta0 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblinfo = New DevComponents.DotNetBar.LabelX()
        Me.ReflectionLabel1 = New DevComponents.DotNetBar.Controls.ReflectionLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnIniciar = New System.Windows.Forms.ToolStripButton()
        Me.btnDetener = New System.Windows.Forms.ToolStripButton()
        Me.btnCerrar = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lvEventos = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.panelBotonera.SuspendLayout()
        CType(Me.intEventos, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.intRefresco, System.ComponentModel.ISupportInitialize).BeginInit
        Me.ToolStrip2.SuspendLayout
        Me.Panel2.SuspendLayout
        Me.SuspendLayout
        '
        'panelBotonera
        '
        Me.panelBotonera.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelBotonera.Controls.Add(Me.LabelX3)
        Me.panelBotonera.Controls.Add(Me.cbEstaciones)
        Me.panelBotonera.Controls.Add(Me.chkAccesos)
        Me.panelBotonera.Controls.Add(Me.chkFoto)
        Me.panelBotonera.Controls.Add(Me.LabelX2)
        Me.panelBotonera.Controls.Add(Me.intEventos)
        Me.panelBotonera.Controls.Add(Me.intRefresco)
        Me.panelBotonera.Controls.Add(Me.LabelX1)
        Me.panelBotonera.Controls.Add(Me.chkTarjeta0)
        Me.panelBotonera.Controls.Add(Me.lblinfo)
        Me.panelBotonera.Controls.Add(Me.ReflectionLabel1)
        Me.panelBotonera.Controls.Add(Me.ToolStrip2)
        Me.panelBotonera.Location = New System.Drawing.Point(7, 4)
        Me.panelBotonera.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.panelBotonera.Name = "panelBotonera"
        Me.panelBotonera.Size = New System.Drawing.Size(1276, 84)
        Me.panelBotonera.TabIndex = 0
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = true
        Me.LabelX3.Location = New System.Drawing.Point(707, 11)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(120, 17)
        Me.LabelX3.TabIndex = 14
        Me.LabelX3.Text = "Ver registradores de"
        '
        'cbEstaciones
        '
        Me.cbEstaciones.DisplayMember = "Text"
        Me.cbEstaciones.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbEstaciones.FormattingEnabled = true
        Me.cbEstaciones.ItemHeight = 14
        Me.cbEstaciones.Location = New System.Drawing.Point(848, 5)
        Me.cbEstaciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbEstaciones.Name = "cbEstaciones"
        Me.cbEstaciones.Size = New System.Drawing.Size(171, 20)
        Me.cbEstaciones.TabIndex = 13
        '
        'chkAccesos
        '
        Me.chkAccesos.AutoSize = true
        Me.chkAccesos.Location = New System.Drawing.Point(1039, 58)
        Me.chkAccesos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAccesos.Name = "chkAccesos"
        Me.chkAccesos.Size = New System.Drawing.Size(101, 17)
        Me.chkAccesos.TabIndex = 12
        Me.chkAccesos.Text = "Solo Accesos"
        '
        'chkFoto
        '
        Me.chkFoto.AutoSize = true
        Me.chkFoto.Location = New System.Drawing.Point(1039, 39)
        Me.chkFoto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkFoto.Name = "chkFoto"
        Me.chkFoto.Size = New System.Drawing.Size(92, 17)
        Me.chkFoto.TabIndex = 11
        Me.chkFoto.Text = "Mostrar foto"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = true
        Me.LabelX2.Location = New System.Drawing.Point(707, 58)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(104, 17)
        Me.LabelX2.TabIndex = 10
        Me.LabelX2.Text = "Cantidad eventos"
        '
        'intEventos
        '
        '
        '
        '
        Me.intEventos.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.intEventos.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.intEventos.Increment = 10
        Me.intEventos.Location = New System.Drawing.Point(876, 54)
        Me.intEventos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.intEventos.MaxValue = 1000
        Me.intEventos.MinValue = 10
        Me.intEventos.Name = "intEventos"
        Me.intEventos.ShowUpDown = true
        Me.intEventos.Size = New System.Drawing.Size(57, 22)
        Me.intEventos.TabIndex = 9
        Me.intEventos.Value = 10
        '
        'intRefresco
        '
        '
        '
        '
        Me.intRefresco.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.intRefresco.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.intRefresco.Increment = 5
        Me.intRefresco.IsInputReadOnly = true
        Me.intRefresco.Location = New System.Drawing.Point(876, 31)
        Me.intRefresco.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.intRefresco.MaxValue = 60
        Me.intRefresco.MinValue = 5
        Me.intRefresco.Name = "intRefresco"
        Me.intRefresco.ShowUpDown = true
        Me.intRefresco.Size = New System.Drawing.Size(60, 22)
        Me.intRefresco.TabIndex = 8
        Me.intRefresco.Value = 5
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = true
        Me.LabelX1.Location = New System.Drawing.Point(707, 37)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(147, 17)
        Me.LabelX1.TabIndex = 7
        Me.LabelX1.Text = "Tiempo de refresco (seg)"
        '
        'chkTarjeta0
        '
        Me.chkTarjeta0.AutoSize = true
        Me.chkTarjeta0.Location = New System.Drawing.Point(1039, 21)
        Me.chkTarjeta0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkTarjeta0.Name = "chkTarjeta0"
        Me.chkTarjeta0.Size = New System.Drawing.Size(129, 17)
        Me.chkTarjeta0.TabIndex = 6
        Me.chkTarjeta0.Text = "Ocultar P-Forzada"
        '
        'lblinfo
        '
        Me.lblinfo.AutoSize = true
        Me.lblinfo.BackColor = System.Drawing.Color.Transparent
        Me.lblinfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblinfo.Location = New System.Drawing.Point(108, 42)
        Me.lblinfo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(0, 0)
        Me.lblinfo.TabIndex = 5
        '
        'ReflectionLabel1
        '
        Me.ReflectionLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ReflectionLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ReflectionLabel1.Location = New System.Drawing.Point(20, 4)
        Me.ReflectionLabel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ReflectionLabel1.Name = "ReflectionLabel1"
        Me.ReflectionLabel1.Size = New System.Drawing.Size(269, 43)
        Me.ReflectionLabel1.TabIndex = 4
        Me.ReflectionLabel1.Text = "Monitoreo de Eventos"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = false
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnIniciar, Me.btnDetener, Me.btnCerrar})
        Me.ToolStrip2.Location = New System.Drawing.Point(293, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(404, 81)
        Me.ToolStrip2.TabIndex = 3
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnIniciar
        '
        Me.btnIniciar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIniciar.Image = My.Resources.Resources.iniciar1
        Me.btnIniciar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIniciar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnIniciar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnIniciar.Name = "btnIniciar"
        Me.btnIniciar.Size = New System.Drawing.Size(97, 78)
        Me.btnIniciar.Text = "Iniciar"
        '
        'btnDetener
        '
        Me.btnDetener.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnDetener.Image = My.Resources.Resources.Detener
        Me.btnDetener.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDetener.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDetener.Name = "btnDetener"
        Me.btnDetener.Size = New System.Drawing.Size(110, 78)
        Me.btnDetener.Text = "Detener"
        '
        'btnCerrar
        '
        Me.btnCerrar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnCerrar.Image = My.Resources.Resources.Salis4
        Me.btnCerrar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCerrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(95, 78)
        Me.btnCerrar.Text = "Cerrar"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lvEventos)
        Me.Panel2.Location = New System.Drawing.Point(3, 96)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1281, 519)
        Me.Panel2.TabIndex = 1
        '
        'lvEventos
        '
        Me.lvEventos.Border.Class = "ListViewBorder"
        Me.lvEventos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lvEventos.FullRowSelect = true
        Me.lvEventos.Location = New System.Drawing.Point(4, 4)
        Me.lvEventos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lvEventos.MultiSelect = false
        Me.lvEventos.Name = "lvEventos"
        Me.lvEventos.Size = New System.Drawing.Size(1273, 512)
        Me.lvEventos.TabIndex = 0
        Me.lvEventos.UseCompatibleStateImageBehavior = false
        Me.lvEventos.View = System.Windows.Forms.View.Details
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'FormAccesosMonitorEventos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = true
        Me.ClientSize = New System.Drawing.Size(1300, 630)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.panelBotonera)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "FormAccesosMonitorEventos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Monitoreo de eventos"
        Me.panelBotonera.ResumeLayout(false)
        Me.panelBotonera.PerformLayout
        CType(Me.intEventos, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.intRefresco, System.ComponentModel.ISupportInitialize).EndInit
        Me.ToolStrip2.ResumeLayout(false)
        Me.ToolStrip2.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents panelBotonera As System.Windows.Forms.Panel
    Friend WithEvents ReflectionLabel1 As DevComponents.DotNetBar.Controls.ReflectionLabel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnIniciar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDetener As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCerrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lvEventos As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents lblinfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chkTarjeta0 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents intRefresco As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents intEventos As DevComponents.Editors.IntegerInput
    Friend WithEvents chkFoto As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkAccesos As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbEstaciones As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
