<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fr_Config
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fr_Config))
        Me.btn_Salir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Cancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Grabar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsr_Config = New System.Windows.Forms.ToolStrip()
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_TimeOut = New System.Windows.Forms.TextBox()
        Me.txt_Retrys = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chk_Duplicadas = New System.Windows.Forms.CheckBox()
        Me.txt_LoteCmd = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_Debug = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_SMTP_Url = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_SMTP_Port = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_SMTP_Usu = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_SMTP_Psw = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_SMTP_Rte = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_SMTP_Des = New System.Windows.Forms.TextBox()
        Me.chk_EnviarMail = New System.Windows.Forms.CheckBox()
        Me.chk_Mail_ET_Sincom = New System.Windows.Forms.CheckBox()
        Me.chk_Mail_ET_FueHor = New System.Windows.Forms.CheckBox()
        Me.chk_Mail_ET_FicErr = New System.Windows.Forms.CheckBox()
        Me.btn_TestMail = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_ET_Sincom = New System.Windows.Forms.TextBox()
        Me.txt_ET_FueHor = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_ET_FicErr = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.pnl_Config = New System.Windows.Forms.Panel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.optPG = New System.Windows.Forms.RadioButton()
        Me.txtClaveSQL = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtUsuarioSQL = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtBaseSQL = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtServidorSQL = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.optSQL = New System.Windows.Forms.RadioButton()
        Me.optAccess = New System.Windows.Forms.RadioButton()
        Me.btn_ConectarBD = New DevComponents.DotNetBar.ButtonX()
        Me.btn_BuscarBD = New DevComponents.DotNetBar.ButtonX()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_BD = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cmb_Estacion = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chk_SincroAuto = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_DifMax = New System.Windows.Forms.TextBox()
        Me.lblINID = New System.Windows.Forms.Label()
        Me.tsr_Config.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnl_Config.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Salir
        '
        Me.btn_Salir.AutoSize = False
        Me.btn_Salir.Image = CType(resources.GetObject("btn_Salir.Image"), System.Drawing.Image)
        Me.btn_Salir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Salir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Salir.Name = "btn_Salir"
        Me.btn_Salir.Size = New System.Drawing.Size(105, 67)
        Me.btn_Salir.Text = "Salir"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 86)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 86)
        '
        'btn_Cancel
        '
        Me.btn_Cancel.AutoSize = False
        Me.btn_Cancel.Image = CType(resources.GetObject("btn_Cancel.Image"), System.Drawing.Image)
        Me.btn_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Cancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(105, 67)
        Me.btn_Cancel.Text = "Cancelar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 86)
        '
        'btn_Grabar
        '
        Me.btn_Grabar.AutoSize = False
        Me.btn_Grabar.Image = CType(resources.GetObject("btn_Grabar.Image"), System.Drawing.Image)
        Me.btn_Grabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Grabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Grabar.Name = "btn_Grabar"
        Me.btn_Grabar.Size = New System.Drawing.Size(105, 67)
        Me.btn_Grabar.Text = "Grabar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 86)
        '
        'tsr_Config
        '
        Me.tsr_Config.AllowMerge = False
        Me.tsr_Config.AutoSize = False
        Me.tsr_Config.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsr_Config.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsr_Config.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsr_Config.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_Salir, Me.ToolStripSeparator4, Me.ToolStripSeparator1, Me.btn_Cancel, Me.ToolStripSeparator3, Me.btn_Grabar, Me.ToolStripSeparator2})
        Me.tsr_Config.Location = New System.Drawing.Point(0, 681)
        Me.tsr_Config.Name = "tsr_Config"
        Me.tsr_Config.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tsr_Config.Size = New System.Drawing.Size(1125, 86)
        Me.tsr_Config.TabIndex = 5
        Me.tsr_Config.TabStop = True
        Me.tsr_Config.Text = "ToolStrip1"
        '
        'ReflectionImage1
        '
        Me.ReflectionImage1.Image = CType(resources.GetObject("ReflectionImage1.Image"), System.Drawing.Image)
        Me.ReflectionImage1.Location = New System.Drawing.Point(20, 53)
        Me.ReflectionImage1.Margin = New System.Windows.Forms.Padding(4)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.ReflectionImage1.Size = New System.Drawing.Size(89, 146)
        Me.ReflectionImage1.TabIndex = 35
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(16, 14)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(285, 20)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "CONFIGURACIÓN DEL AGENTE"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(136, 38)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 17)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "TimeOut:"
        '
        'txt_TimeOut
        '
        Me.txt_TimeOut.Location = New System.Drawing.Point(212, 34)
        Me.txt_TimeOut.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_TimeOut.MaxLength = 3
        Me.txt_TimeOut.Name = "txt_TimeOut"
        Me.txt_TimeOut.Size = New System.Drawing.Size(36, 22)
        Me.txt_TimeOut.TabIndex = 0
        '
        'txt_Retrys
        '
        Me.txt_Retrys.Location = New System.Drawing.Point(212, 62)
        Me.txt_Retrys.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Retrys.MaxLength = 3
        Me.txt_Retrys.Name = "txt_Retrys"
        Me.txt_Retrys.Size = New System.Drawing.Size(36, 22)
        Me.txt_Retrys.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(123, 65)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 17)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Reintentos:"
        '
        'chk_Duplicadas
        '
        Me.chk_Duplicadas.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Duplicadas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chk_Duplicadas.Location = New System.Drawing.Point(64, 139)
        Me.chk_Duplicadas.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_Duplicadas.Name = "chk_Duplicadas"
        Me.chk_Duplicadas.Size = New System.Drawing.Size(172, 32)
        Me.chk_Duplicadas.TabIndex = 2
        Me.chk_Duplicadas.Text = "Eliminar duplicadas"
        Me.chk_Duplicadas.UseVisualStyleBackColor = True
        '
        'txt_LoteCmd
        '
        Me.txt_LoteCmd.Location = New System.Drawing.Point(212, 89)
        Me.txt_LoteCmd.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_LoteCmd.MaxLength = 5
        Me.txt_LoteCmd.Name = "txt_LoteCmd"
        Me.txt_LoteCmd.Size = New System.Drawing.Size(49, 22)
        Me.txt_LoteCmd.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(56, 92)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(131, 17)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Lote de Comandos:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_Debug)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txt_LoteCmd)
        Me.GroupBox1.Controls.Add(Me.chk_Duplicadas)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txt_Retrys)
        Me.GroupBox1.Controls.Add(Me.txt_TimeOut)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(131, 137)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(351, 180)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parámetros de Comunicación"
        '
        'chk_Debug
        '
        Me.chk_Debug.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Debug.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chk_Debug.Location = New System.Drawing.Point(136, 114)
        Me.chk_Debug.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_Debug.Name = "chk_Debug"
        Me.chk_Debug.Size = New System.Drawing.Size(100, 32)
        Me.chk_Debug.TabIndex = 39
        Me.chk_Debug.Text = "Debug"
        Me.chk_Debug.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(21, 28)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Servidor SMTP:"
        '
        'txt_SMTP_Url
        '
        Me.txt_SMTP_Url.Location = New System.Drawing.Point(141, 25)
        Me.txt_SMTP_Url.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_SMTP_Url.Name = "txt_SMTP_Url"
        Me.txt_SMTP_Url.Size = New System.Drawing.Size(400, 22)
        Me.txt_SMTP_Url.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(21, 57)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Puerto:"
        '
        'txt_SMTP_Port
        '
        Me.txt_SMTP_Port.Location = New System.Drawing.Point(83, 57)
        Me.txt_SMTP_Port.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_SMTP_Port.Name = "txt_SMTP_Port"
        Me.txt_SMTP_Port.Size = New System.Drawing.Size(63, 22)
        Me.txt_SMTP_Port.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(157, 60)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 17)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Usuario:"
        '
        'txt_SMTP_Usu
        '
        Me.txt_SMTP_Usu.Location = New System.Drawing.Point(228, 57)
        Me.txt_SMTP_Usu.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_SMTP_Usu.Name = "txt_SMTP_Usu"
        Me.txt_SMTP_Usu.Size = New System.Drawing.Size(121, 22)
        Me.txt_SMTP_Usu.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(359, 60)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 17)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Clave:"
        '
        'txt_SMTP_Psw
        '
        Me.txt_SMTP_Psw.Location = New System.Drawing.Point(420, 57)
        Me.txt_SMTP_Psw.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_SMTP_Psw.Name = "txt_SMTP_Psw"
        Me.txt_SMTP_Psw.Size = New System.Drawing.Size(121, 22)
        Me.txt_SMTP_Psw.TabIndex = 12
        Me.txt_SMTP_Psw.UseSystemPasswordChar = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_SMTP_Psw)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txt_SMTP_Usu)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txt_SMTP_Port)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txt_SMTP_Url)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(508, 342)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(581, 94)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Servicio de e-Mails"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(20, 55)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 17)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Remitente:"
        '
        'txt_SMTP_Rte
        '
        Me.txt_SMTP_Rte.Enabled = False
        Me.txt_SMTP_Rte.Location = New System.Drawing.Point(107, 52)
        Me.txt_SMTP_Rte.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_SMTP_Rte.Name = "txt_SMTP_Rte"
        Me.txt_SMTP_Rte.Size = New System.Drawing.Size(245, 22)
        Me.txt_SMTP_Rte.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(20, 84)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Destinatario:"
        '
        'txt_SMTP_Des
        '
        Me.txt_SMTP_Des.Enabled = False
        Me.txt_SMTP_Des.Location = New System.Drawing.Point(107, 79)
        Me.txt_SMTP_Des.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_SMTP_Des.Name = "txt_SMTP_Des"
        Me.txt_SMTP_Des.Size = New System.Drawing.Size(245, 22)
        Me.txt_SMTP_Des.TabIndex = 15
        '
        'chk_EnviarMail
        '
        Me.chk_EnviarMail.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_EnviarMail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chk_EnviarMail.Location = New System.Drawing.Point(16, 27)
        Me.chk_EnviarMail.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_EnviarMail.Name = "chk_EnviarMail"
        Me.chk_EnviarMail.Size = New System.Drawing.Size(87, 21)
        Me.chk_EnviarMail.TabIndex = 13
        Me.chk_EnviarMail.Text = "Activo"
        Me.chk_EnviarMail.UseVisualStyleBackColor = True
        '
        'chk_Mail_ET_Sincom
        '
        Me.chk_Mail_ET_Sincom.AutoSize = True
        Me.chk_Mail_ET_Sincom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chk_Mail_ET_Sincom.Location = New System.Drawing.Point(24, 111)
        Me.chk_Mail_ET_Sincom.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_Mail_ET_Sincom.Name = "chk_Mail_ET_Sincom"
        Me.chk_Mail_ET_Sincom.Size = New System.Drawing.Size(302, 21)
        Me.chk_Mail_ET_Sincom.TabIndex = 16
        Me.chk_Mail_ET_Sincom.Text = "Enviar errores técnicos ""Sin Comunicación"""
        Me.chk_Mail_ET_Sincom.UseVisualStyleBackColor = True
        '
        'chk_Mail_ET_FueHor
        '
        Me.chk_Mail_ET_FueHor.AutoSize = True
        Me.chk_Mail_ET_FueHor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chk_Mail_ET_FueHor.Location = New System.Drawing.Point(24, 135)
        Me.chk_Mail_ET_FueHor.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_Mail_ET_FueHor.Name = "chk_Mail_ET_FueHor"
        Me.chk_Mail_ET_FueHor.Size = New System.Drawing.Size(282, 21)
        Me.chk_Mail_ET_FueHor.TabIndex = 17
        Me.chk_Mail_ET_FueHor.Text = "Enviar errores técnicos ""Fuera de Hora"""
        Me.chk_Mail_ET_FueHor.UseVisualStyleBackColor = True
        '
        'chk_Mail_ET_FicErr
        '
        Me.chk_Mail_ET_FicErr.AutoSize = True
        Me.chk_Mail_ET_FicErr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chk_Mail_ET_FicErr.Location = New System.Drawing.Point(24, 160)
        Me.chk_Mail_ET_FicErr.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_Mail_ET_FicErr.Name = "chk_Mail_ET_FicErr"
        Me.chk_Mail_ET_FicErr.Size = New System.Drawing.Size(309, 21)
        Me.chk_Mail_ET_FicErr.TabIndex = 18
        Me.chk_Mail_ET_FicErr.Text = "Enviar errores técnicos ""Fichadas Erróneas"""
        Me.chk_Mail_ET_FicErr.UseVisualStyleBackColor = True
        '
        'btn_TestMail
        '
        Me.btn_TestMail.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_TestMail.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_TestMail.Image = CType(resources.GetObject("btn_TestMail.Image"), System.Drawing.Image)
        Me.btn_TestMail.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_TestMail.ImageTextSpacing = 2
        Me.btn_TestMail.Location = New System.Drawing.Point(379, 87)
        Me.btn_TestMail.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_TestMail.Name = "btn_TestMail"
        Me.btn_TestMail.Size = New System.Drawing.Size(180, 94)
        Me.btn_TestMail.TabIndex = 20
        Me.btn_TestMail.Text = "&Enviar Mail de Prueba"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btn_TestMail)
        Me.GroupBox3.Controls.Add(Me.chk_Mail_ET_FicErr)
        Me.GroupBox3.Controls.Add(Me.chk_Mail_ET_FueHor)
        Me.GroupBox3.Controls.Add(Me.chk_Mail_ET_Sincom)
        Me.GroupBox3.Controls.Add(Me.chk_EnviarMail)
        Me.GroupBox3.Controls.Add(Me.txt_SMTP_Des)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txt_SMTP_Rte)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Location = New System.Drawing.Point(508, 458)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(581, 188)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Envio de e-Mails"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(55, 31)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 17)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Sin Comunicación:"
        '
        'txt_ET_Sincom
        '
        Me.txt_ET_Sincom.Location = New System.Drawing.Point(199, 27)
        Me.txt_ET_Sincom.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_ET_Sincom.Name = "txt_ET_Sincom"
        Me.txt_ET_Sincom.Size = New System.Drawing.Size(36, 22)
        Me.txt_ET_Sincom.TabIndex = 6
        '
        'txt_ET_FueHor
        '
        Me.txt_ET_FueHor.Location = New System.Drawing.Point(199, 63)
        Me.txt_ET_FueHor.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_ET_FueHor.Name = "txt_ET_FueHor"
        Me.txt_ET_FueHor.Size = New System.Drawing.Size(36, 22)
        Me.txt_ET_FueHor.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(77, 66)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 17)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Fuera de Hora:"
        '
        'txt_ET_FicErr
        '
        Me.txt_ET_FicErr.Location = New System.Drawing.Point(199, 96)
        Me.txt_ET_FicErr.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_ET_FicErr.Name = "txt_ET_FicErr"
        Me.txt_ET_FicErr.Size = New System.Drawing.Size(36, 22)
        Me.txt_ET_FicErr.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(51, 100)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(131, 17)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Fichadas Erróneas:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txt_ET_FicErr)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txt_ET_FueHor)
        Me.GroupBox4.Controls.Add(Me.txt_ET_Sincom)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(131, 458)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(348, 139)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Errores Técnicos"
        '
        'pnl_Config
        '
        Me.pnl_Config.Controls.Add(Me.lblINID)
        Me.pnl_Config.Controls.Add(Me.GroupBox7)
        Me.pnl_Config.Controls.Add(Me.GroupBox6)
        Me.pnl_Config.Controls.Add(Me.GroupBox5)
        Me.pnl_Config.Controls.Add(Me.GroupBox4)
        Me.pnl_Config.Controls.Add(Me.GroupBox3)
        Me.pnl_Config.Controls.Add(Me.GroupBox2)
        Me.pnl_Config.Controls.Add(Me.GroupBox1)
        Me.pnl_Config.Controls.Add(Me.Label1)
        Me.pnl_Config.Controls.Add(Me.ReflectionImage1)
        Me.pnl_Config.Location = New System.Drawing.Point(1, 2)
        Me.pnl_Config.Margin = New System.Windows.Forms.Padding(4)
        Me.pnl_Config.Name = "pnl_Config"
        Me.pnl_Config.Size = New System.Drawing.Size(1124, 674)
        Me.pnl_Config.TabIndex = 37
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.optPG)
        Me.GroupBox7.Controls.Add(Me.txtClaveSQL)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.txtUsuarioSQL)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.txtBaseSQL)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.txtServidorSQL)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.optSQL)
        Me.GroupBox7.Controls.Add(Me.optAccess)
        Me.GroupBox7.Controls.Add(Me.btn_ConectarBD)
        Me.GroupBox7.Controls.Add(Me.btn_BuscarBD)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.txt_BD)
        Me.GroupBox7.Location = New System.Drawing.Point(508, 53)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(581, 263)
        Me.GroupBox7.TabIndex = 38
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Base de Datos"
        '
        'optPG
        '
        Me.optPG.AutoSize = True
        Me.optPG.ForeColor = System.Drawing.Color.DarkBlue
        Me.optPG.Location = New System.Drawing.Point(178, 91)
        Me.optPG.Margin = New System.Windows.Forms.Padding(4)
        Me.optPG.Name = "optPG"
        Me.optPG.Size = New System.Drawing.Size(106, 21)
        Me.optPG.TabIndex = 49
        Me.optPG.Text = "PostgreSQL"
        Me.optPG.UseVisualStyleBackColor = True
        '
        'txtClaveSQL
        '
        Me.txtClaveSQL.Location = New System.Drawing.Point(127, 197)
        Me.txtClaveSQL.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClaveSQL.Name = "txtClaveSQL"
        Me.txtClaveSQL.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtClaveSQL.Size = New System.Drawing.Size(144, 22)
        Me.txtClaveSQL.TabIndex = 48
        Me.txtClaveSQL.UseSystemPasswordChar = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(65, 201)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 17)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Clave:"
        '
        'txtUsuarioSQL
        '
        Me.txtUsuarioSQL.Location = New System.Drawing.Point(127, 170)
        Me.txtUsuarioSQL.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUsuarioSQL.Name = "txtUsuarioSQL"
        Me.txtUsuarioSQL.Size = New System.Drawing.Size(144, 22)
        Me.txtUsuarioSQL.TabIndex = 47
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(53, 174)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 17)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Usuario:"
        '
        'txtBaseSQL
        '
        Me.txtBaseSQL.Location = New System.Drawing.Point(127, 143)
        Me.txtBaseSQL.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBaseSQL.Name = "txtBaseSQL"
        Me.txtBaseSQL.Size = New System.Drawing.Size(144, 22)
        Me.txtBaseSQL.TabIndex = 46
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(15, 146)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 17)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Base de datos"
        '
        'txtServidorSQL
        '
        Me.txtServidorSQL.Location = New System.Drawing.Point(127, 114)
        Me.txtServidorSQL.Margin = New System.Windows.Forms.Padding(4)
        Me.txtServidorSQL.Name = "txtServidorSQL"
        Me.txtServidorSQL.Size = New System.Drawing.Size(415, 22)
        Me.txtServidorSQL.TabIndex = 45
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(49, 118)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 17)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Servidor:"
        '
        'optSQL
        '
        Me.optSQL.AutoSize = True
        Me.optSQL.ForeColor = System.Drawing.Color.DarkBlue
        Me.optSQL.Location = New System.Drawing.Point(25, 91)
        Me.optSQL.Margin = New System.Windows.Forms.Padding(4)
        Me.optSQL.Name = "optSQL"
        Me.optSQL.Size = New System.Drawing.Size(128, 21)
        Me.optSQL.TabIndex = 40
        Me.optSQL.Text = "MS-SQL Server"
        Me.optSQL.UseVisualStyleBackColor = True
        '
        'optAccess
        '
        Me.optAccess.AutoSize = True
        Me.optAccess.ForeColor = System.Drawing.Color.DarkBlue
        Me.optAccess.Location = New System.Drawing.Point(24, 22)
        Me.optAccess.Margin = New System.Windows.Forms.Padding(4)
        Me.optAccess.Name = "optAccess"
        Me.optAccess.Size = New System.Drawing.Size(74, 21)
        Me.optAccess.TabIndex = 39
        Me.optAccess.Text = "Access"
        Me.optAccess.UseVisualStyleBackColor = True
        '
        'btn_ConectarBD
        '
        Me.btn_ConectarBD.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ConectarBD.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ConectarBD.Image = CType(resources.GetObject("btn_ConectarBD.Image"), System.Drawing.Image)
        Me.btn_ConectarBD.Location = New System.Drawing.Point(419, 212)
        Me.btn_ConectarBD.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_ConectarBD.Name = "btn_ConectarBD"
        Me.btn_ConectarBD.Size = New System.Drawing.Size(124, 39)
        Me.btn_ConectarBD.TabIndex = 38
        Me.btn_ConectarBD.Text = "Conectar"
        Me.btn_ConectarBD.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'btn_BuscarBD
        '
        Me.btn_BuscarBD.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_BuscarBD.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_BuscarBD.Image = CType(resources.GetObject("btn_BuscarBD.Image"), System.Drawing.Image)
        Me.btn_BuscarBD.Location = New System.Drawing.Point(504, 41)
        Me.btn_BuscarBD.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_BuscarBD.Name = "btn_BuscarBD"
        Me.btn_BuscarBD.Size = New System.Drawing.Size(39, 28)
        Me.btn_BuscarBD.TabIndex = 37
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(21, 47)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 17)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Ubicación:"
        '
        'txt_BD
        '
        Me.txt_BD.Location = New System.Drawing.Point(107, 44)
        Me.txt_BD.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_BD.Name = "txt_BD"
        Me.txt_BD.Size = New System.Drawing.Size(400, 22)
        Me.txt_BD.TabIndex = 5
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cmb_Estacion)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Location = New System.Drawing.Point(129, 53)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(352, 68)
        Me.GroupBox6.TabIndex = 37
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Agente"
        '
        'cmb_Estacion
        '
        Me.cmb_Estacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Estacion.FormattingEnabled = True
        Me.cmb_Estacion.Location = New System.Drawing.Point(100, 26)
        Me.cmb_Estacion.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_Estacion.Name = "cmb_Estacion"
        Me.cmb_Estacion.Size = New System.Drawing.Size(217, 24)
        Me.cmb_Estacion.TabIndex = 37
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(23, 36)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 17)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "Estación:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chk_SincroAuto)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.txt_DifMax)
        Me.GroupBox5.Location = New System.Drawing.Point(129, 342)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(348, 94)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Control de Fecha y Hora"
        '
        'chk_SincroAuto
        '
        Me.chk_SincroAuto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_SincroAuto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chk_SincroAuto.Location = New System.Drawing.Point(36, 38)
        Me.chk_SincroAuto.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_SincroAuto.Name = "chk_SincroAuto"
        Me.chk_SincroAuto.Size = New System.Drawing.Size(211, 21)
        Me.chk_SincroAuto.TabIndex = 4
        Me.chk_SincroAuto.Text = "Sincronización Automática"
        Me.chk_SincroAuto.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(48, 63)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(161, 17)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Diferencia máxima [min]:"
        '
        'txt_DifMax
        '
        Me.txt_DifMax.Location = New System.Drawing.Point(227, 59)
        Me.txt_DifMax.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_DifMax.Name = "txt_DifMax"
        Me.txt_DifMax.Size = New System.Drawing.Size(36, 22)
        Me.txt_DifMax.TabIndex = 5
        '
        'lblINID
        '
        Me.lblINID.AutoSize = True
        Me.lblINID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.lblINID.Location = New System.Drawing.Point(162, 619)
        Me.lblINID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblINID.Name = "lblINID"
        Me.lblINID.Size = New System.Drawing.Size(83, 17)
        Me.lblINID.TabIndex = 39
        Me.lblINID.Text = "Anular INID:"
        '
        'fr_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1125, 767)
        Me.Controls.Add(Me.pnl_Config)
        Me.Controls.Add(Me.tsr_Config)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "fr_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuración"
        Me.tsr_Config.ResumeLayout(False)
        Me.tsr_Config.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.pnl_Config.ResumeLayout(False)
        Me.pnl_Config.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Salir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Grabar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsr_Config As System.Windows.Forms.ToolStrip
    Friend WithEvents ReflectionImage1 As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_TimeOut As System.Windows.Forms.TextBox
    Friend WithEvents txt_Retrys As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chk_Duplicadas As System.Windows.Forms.CheckBox
    Friend WithEvents txt_LoteCmd As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_SMTP_Url As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_SMTP_Port As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_SMTP_Usu As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_SMTP_Psw As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_SMTP_Rte As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_SMTP_Des As System.Windows.Forms.TextBox
    Friend WithEvents chk_EnviarMail As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Mail_ET_Sincom As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Mail_ET_FueHor As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Mail_ET_FicErr As System.Windows.Forms.CheckBox
    Friend WithEvents btn_TestMail As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_ET_Sincom As System.Windows.Forms.TextBox
    Friend WithEvents txt_ET_FueHor As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_ET_FicErr As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents pnl_Config As System.Windows.Forms.Panel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_SincroAuto As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_DifMax As System.Windows.Forms.TextBox
    Friend WithEvents cmb_Estacion As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_BD As System.Windows.Forms.TextBox
    Friend WithEvents btn_BuscarBD As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ConectarBD As DevComponents.DotNetBar.ButtonX
    Friend WithEvents chk_Debug As System.Windows.Forms.CheckBox
    Friend WithEvents txtClaveSQL As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtUsuarioSQL As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtBaseSQL As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtServidorSQL As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents optSQL As System.Windows.Forms.RadioButton
    Friend WithEvents optAccess As System.Windows.Forms.RadioButton
    Friend WithEvents optPG As System.Windows.Forms.RadioButton
    Friend WithEvents lblINID As System.Windows.Forms.Label
End Class
