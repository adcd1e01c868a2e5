Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Second part of the designer's InitializeComponent: the system settings panel, the status
    'panel under the panels and the menu's Sistema and Comunicacion groups.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.panelSistemaCFG.Controls.Add(Me.Label4)
        Me.panelSistemaCFG.Location = New System.Drawing.Point(287, 108)
        Me.panelSistemaCFG.Margin = New System.Windows.Forms.Padding(4)
        Me.panelSistemaCFG.Name = "panelSistemaCFG"
        Me.panelSistemaCFG.Size = New System.Drawing.Size(822, 486)
        Me.panelSistemaCFG.TabIndex = 3
        Me.panelSistemaCFG.Visible = False
        'LabelX45
        Me.LabelX45.AutoSize = True
        Me.LabelX45.Location = New System.Drawing.Point(200, 422)
        Me.LabelX45.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX45.Name = "LabelX45"
        Me.LabelX45.Size = New System.Drawing.Size(128, 17)
        Me.LabelX45.TabIndex = 17
        Me.LabelX45.Text = "Carpeta de fotos"
        'txtFotos
        Me.txtFotos.Border.Class = "TextBoxBorder"
        Me.txtFotos.Location = New System.Drawing.Point(330, 418)
        Me.txtFotos.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFotos.Name = "txtFotos"
        Me.txtFotos.Size = New System.Drawing.Size(240, 22)
        Me.txtFotos.TabIndex = 18
        'btnBuscarFotos
        Me.btnBuscarFotos.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBuscarFotos.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnBuscarFotos.Location = New System.Drawing.Point(576, 416)
        Me.btnBuscarFotos.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBuscarFotos.Name = "btnBuscarFotos"
        Me.btnBuscarFotos.Size = New System.Drawing.Size(40, 25)
        Me.btnBuscarFotos.TabIndex = 19
        Me.btnBuscarFotos.Text = "..."
        'LabelX44
        Me.LabelX44.AutoSize = True
        Me.LabelX44.Location = New System.Drawing.Point(520, 394)
        Me.LabelX44.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX44.Name = "LabelX44"
        Me.LabelX44.Size = New System.Drawing.Size(96, 17)
        Me.LabelX44.TabIndex = 15
        Me.LabelX44.Text = "Camara fotos"
        'cbCamarasFotoCFG
        Me.cbCamarasFotoCFG.DisplayMember = "Text"
        Me.cbCamarasFotoCFG.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbCamarasFotoCFG.FormattingEnabled = True
        Me.cbCamarasFotoCFG.ItemHeight = 14
        Me.cbCamarasFotoCFG.Location = New System.Drawing.Point(610, 390)
        Me.cbCamarasFotoCFG.Margin = New System.Windows.Forms.Padding(4)
        Me.cbCamarasFotoCFG.Name = "cbCamarasFotoCFG"
        Me.cbCamarasFotoCFG.Size = New System.Drawing.Size(190, 20)
        Me.cbCamarasFotoCFG.TabIndex = 16
        'LabelX43
        Me.LabelX43.AutoSize = True
        Me.LabelX43.Location = New System.Drawing.Point(200, 394)
        Me.LabelX43.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX43.Name = "LabelX43"
        Me.LabelX43.Size = New System.Drawing.Size(112, 17)
        Me.LabelX43.TabIndex = 13
        Me.LabelX43.Text = "Camara scanner"
        'cbCamarasCFG
        Me.cbCamarasCFG.DisplayMember = "Text"
        Me.cbCamarasCFG.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbCamarasCFG.FormattingEnabled = True
        Me.cbCamarasCFG.ItemHeight = 14
        Me.cbCamarasCFG.Location = New System.Drawing.Point(330, 390)
        Me.cbCamarasCFG.Margin = New System.Windows.Forms.Padding(4)
        Me.cbCamarasCFG.Name = "cbCamarasCFG"
        Me.cbCamarasCFG.Size = New System.Drawing.Size(180, 20)
        Me.cbCamarasCFG.TabIndex = 14
        'gbSMTP
        Me.gbSMTP.Controls.Add(Me.chkSMTPssl)
        Me.gbSMTP.Controls.Add(Me.LabelX32)
        Me.gbSMTP.Controls.Add(Me.txtSMTPClave)
        Me.gbSMTP.Controls.Add(Me.lblSMTPClave)
        Me.gbSMTP.Controls.Add(Me.txtSMTPPuerto)
        Me.gbSMTP.Controls.Add(Me.txtSMTPUsuario)
        Me.gbSMTP.Controls.Add(Me.LabelX16)
        Me.gbSMTP.Controls.Add(Me.txtSMTPServidor)
        Me.gbSMTP.Controls.Add(Me.lblSMTPUsuario)
        Me.gbSMTP.Location = New System.Drawing.Point(200, 276)
        Me.gbSMTP.Margin = New System.Windows.Forms.Padding(4)
        Me.gbSMTP.Name = "gbSMTP"
        Me.gbSMTP.Size = New System.Drawing.Size(600, 84)
        Me.gbSMTP.TabIndex = 12
        Me.gbSMTP.Padding = New System.Windows.Forms.Padding(4)
        Me.gbSMTP.TabStop = False
        Me.gbSMTP.Text = "Servidor de correo (SMTP)"
        'chkSMTPssl
        Me.chkSMTPssl.Location = New System.Drawing.Point(500, 50)
        Me.chkSMTPssl.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSMTPssl.Name = "chkSMTPssl"
        Me.chkSMTPssl.Size = New System.Drawing.Size(90, 23)
        Me.chkSMTPssl.TabIndex = 8
        Me.chkSMTPssl.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkSMTPssl.Text = "SSL"
        'LabelX32
        Me.LabelX32.AutoSize = True
        Me.LabelX32.Location = New System.Drawing.Point(380, 26)
        Me.LabelX32.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX32.Name = "LabelX32"
        Me.LabelX32.Size = New System.Drawing.Size(48, 17)
        Me.LabelX32.TabIndex = 2
        Me.LabelX32.Text = "Puerto"
        'txtSMTPClave
        Me.txtSMTPClave.Border.Class = "TextBoxBorder"
        Me.txtSMTPClave.Location = New System.Drawing.Point(290, 50)
        Me.txtSMTPClave.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSMTPClave.Name = "txtSMTPClave"
        Me.txtSMTPClave.Size = New System.Drawing.Size(200, 22)
        Me.txtSMTPClave.TabIndex = 7
        Me.txtSMTPClave.UseSystemPasswordChar = True
        'lblSMTPClave
        Me.lblSMTPClave.AutoSize = True
        Me.lblSMTPClave.Location = New System.Drawing.Point(230, 54)
        Me.lblSMTPClave.Margin = New System.Windows.Forms.Padding(4)
        Me.lblSMTPClave.Name = "lblSMTPClave"
        Me.lblSMTPClave.Size = New System.Drawing.Size(40, 17)
        Me.lblSMTPClave.TabIndex = 6
        Me.lblSMTPClave.Text = "Clave"
        'txtSMTPPuerto
        Me.txtSMTPPuerto.Border.Class = "TextBoxBorder"
        Me.txtSMTPPuerto.Location = New System.Drawing.Point(440, 22)
        Me.txtSMTPPuerto.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSMTPPuerto.Name = "txtSMTPPuerto"
        Me.txtSMTPPuerto.Size = New System.Drawing.Size(150, 22)
        Me.txtSMTPPuerto.TabIndex = 3
        'txtSMTPUsuario
        Me.txtSMTPUsuario.Border.Class = "TextBoxBorder"
        Me.txtSMTPUsuario.Location = New System.Drawing.Point(80, 50)
        Me.txtSMTPUsuario.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSMTPUsuario.Name = "txtSMTPUsuario"
        Me.txtSMTPUsuario.Size = New System.Drawing.Size(140, 22)
        Me.txtSMTPUsuario.TabIndex = 5
        'LabelX16
        Me.LabelX16.AutoSize = True
        Me.LabelX16.Location = New System.Drawing.Point(15, 26)
        Me.LabelX16.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(64, 17)
        Me.LabelX16.TabIndex = 0
        Me.LabelX16.Text = "Servidor"
        'txtSMTPServidor
        Me.txtSMTPServidor.Border.Class = "TextBoxBorder"
        Me.txtSMTPServidor.Location = New System.Drawing.Point(80, 22)
        Me.txtSMTPServidor.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSMTPServidor.Name = "txtSMTPServidor"
        Me.txtSMTPServidor.Size = New System.Drawing.Size(290, 22)
        Me.txtSMTPServidor.TabIndex = 1
        'lblSMTPUsuario
        Me.lblSMTPUsuario.AutoSize = True
        Me.lblSMTPUsuario.Location = New System.Drawing.Point(15, 54)
        Me.lblSMTPUsuario.Margin = New System.Windows.Forms.Padding(4)
        Me.lblSMTPUsuario.Name = "lblSMTPUsuario"
        Me.lblSMTPUsuario.Size = New System.Drawing.Size(56, 17)
        Me.lblSMTPUsuario.TabIndex = 4
        Me.lblSMTPUsuario.Text = "Usuario"
        'chkSincronizarAtt
        Me.chkSincronizarAtt.Location = New System.Drawing.Point(200, 448)
        Me.chkSincronizarAtt.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSincronizarAtt.Name = "chkSincronizarAtt"
        Me.chkSincronizarAtt.Size = New System.Drawing.Size(230, 23)
        Me.chkSincronizarAtt.TabIndex = 20
        Me.chkSincronizarAtt.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkSincronizarAtt.Text = "Sincronizar con base Attendance"
        'btnBuscarBDAtt
        Me.btnBuscarBDAtt.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBuscarBDAtt.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnBuscarBDAtt.Location = New System.Drawing.Point(626, 446)
        Me.btnBuscarBDAtt.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBuscarBDAtt.Name = "btnBuscarBDAtt"
        Me.btnBuscarBDAtt.Size = New System.Drawing.Size(40, 25)
        Me.btnBuscarBDAtt.TabIndex = 22
        Me.btnBuscarBDAtt.Text = "..."
        'chkWebCam
        Me.chkWebCam.Location = New System.Drawing.Point(200, 364)
        Me.chkWebCam.Margin = New System.Windows.Forms.Padding(4)
        Me.chkWebCam.Name = "chkWebCam"
        Me.chkWebCam.Size = New System.Drawing.Size(260, 23)
        Me.chkWebCam.TabIndex = 11
        Me.chkWebCam.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkWebCam.Text = "Utilizar camara web"
        'txtBDAtt
        Me.txtBDAtt.Border.Class = "TextBoxBorder"
        Me.txtBDAtt.Location = New System.Drawing.Point(440, 448)
        Me.txtBDAtt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBDAtt.Name = "txtBDAtt"
        Me.txtBDAtt.Size = New System.Drawing.Size(180, 22)
        Me.txtBDAtt.TabIndex = 21
        'btnGrabarCFGSistema
        Me.btnGrabarCFGSistema.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnGrabarCFGSistema.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnGrabarCFGSistema.Image = My.Resources.Resources.grabar4
        Me.btnGrabarCFGSistema.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btnGrabarCFGSistema.Location = New System.Drawing.Point(690, 416)
        Me.btnGrabarCFGSistema.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGrabarCFGSistema.Name = "btnGrabarCFGSistema"
        Me.btnGrabarCFGSistema.Size = New System.Drawing.Size(108, 47)
        Me.btnGrabarCFGSistema.TabIndex = 23
        Me.btnGrabarCFGSistema.Text = "Grabar"
        'ReflectionImage1
        Me.ReflectionImage1.BackColor = System.Drawing.SystemColors.Control
        Me.ReflectionImage1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage1.Image = My.Resources.Resources.configuracion1
        Me.ReflectionImage1.Location = New System.Drawing.Point(49, 59)
        Me.ReflectionImage1.Margin = New System.Windows.Forms.Padding(4)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.ReflectionImage1.Size = New System.Drawing.Size(127, 192)
        Me.ReflectionImage1.TabIndex = 1
        'grupoEmpresa
        Me.grupoEmpresa.Controls.Add(Me.LabelX6)
        Me.grupoEmpresa.Controls.Add(Me.txtCUIT)
        Me.grupoEmpresa.Controls.Add(Me.LabelX5)
        Me.grupoEmpresa.Controls.Add(Me.txtEmpresa)
        Me.grupoEmpresa.Location = New System.Drawing.Point(200, 10)
        Me.grupoEmpresa.Margin = New System.Windows.Forms.Padding(4)
        Me.grupoEmpresa.Name = "grupoEmpresa"
        Me.grupoEmpresa.Size = New System.Drawing.Size(600, 58)
        Me.grupoEmpresa.TabIndex = 9
        Me.grupoEmpresa.Padding = New System.Windows.Forms.Padding(4)
        Me.grupoEmpresa.TabStop = False
        Me.grupoEmpresa.Text = "Empresa"
        'LabelX6
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Location = New System.Drawing.Point(390, 26)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(32, 17)
        Me.LabelX6.TabIndex = 2
        Me.LabelX6.Text = "CUIT"
        'txtCUIT
        Me.txtCUIT.Border.Class = "TextBoxBorder"
        Me.txtCUIT.Location = New System.Drawing.Point(440, 22)
        Me.txtCUIT.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCUIT.Name = "txtCUIT"
        Me.txtCUIT.Size = New System.Drawing.Size(150, 22)
        Me.txtCUIT.TabIndex = 3
        'LabelX5
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Location = New System.Drawing.Point(15, 26)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(96, 17)
        Me.LabelX5.TabIndex = 0
        Me.LabelX5.Text = "Razon social"
        'txtEmpresa
        Me.txtEmpresa.Border.Class = "TextBoxBorder"
        Me.txtEmpresa.Location = New System.Drawing.Point(110, 22)
        Me.txtEmpresa.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpresa.Name = "txtEmpresa"
        Me.txtEmpresa.Size = New System.Drawing.Size(260, 22)
        Me.txtEmpresa.TabIndex = 1
        'grupoBDCronosXXI
        Me.grupoBDCronosXXI.Controls.Add(Me.rbPG)
        Me.grupoBDCronosXXI.Controls.Add(Me.btnRepararBD)
        Me.grupoBDCronosXXI.Controls.Add(Me.txtServidorBD)
        Me.grupoBDCronosXXI.Controls.Add(Me.txtClaveBD)
        Me.grupoBDCronosXXI.Controls.Add(Me.lblClaveBD)
        Me.grupoBDCronosXXI.Controls.Add(Me.txtBD)
        Me.grupoBDCronosXXI.Controls.Add(Me.rbMSSQL)
        Me.grupoBDCronosXXI.Controls.Add(Me.lblUsuarioBD)
        Me.grupoBDCronosXXI.Controls.Add(Me.rbAccess)
        Me.grupoBDCronosXXI.Controls.Add(Me.txtUsuarioBD)
        Me.grupoBDCronosXXI.Controls.Add(Me.btnRevisarBaseDatos)
        Me.grupoBDCronosXXI.Controls.Add(Me.chkMantenerBD)
        Me.grupoBDCronosXXI.Controls.Add(Me.lblServerBD)
        Me.grupoBDCronosXXI.Controls.Add(Me.lblBD)
        Me.grupoBDCronosXXI.Controls.Add(Me.lblDirBaseDatos)
        Me.grupoBDCronosXXI.Controls.Add(Me.txtDirBaseDatos)
        Me.grupoBDCronosXXI.Controls.Add(Me.btnConectarBD)
        Me.grupoBDCronosXXI.Controls.Add(Me.btnBuscarBD)
        Me.grupoBDCronosXXI.Location = New System.Drawing.Point(200, 72)
        Me.grupoBDCronosXXI.Margin = New System.Windows.Forms.Padding(4)
        Me.grupoBDCronosXXI.Name = "grupoBDCronosXXI"
        Me.grupoBDCronosXXI.Size = New System.Drawing.Size(600, 200)
        Me.grupoBDCronosXXI.TabIndex = 10
        Me.grupoBDCronosXXI.Padding = New System.Windows.Forms.Padding(4)
        Me.grupoBDCronosXXI.TabStop = False
        Me.grupoBDCronosXXI.Text = "Base de datos"
        'rbPG
        Me.rbPG.AutoSize = True
        Me.rbPG.Location = New System.Drawing.Point(250, 22)
        Me.rbPG.Margin = New System.Windows.Forms.Padding(4)
        Me.rbPG.Name = "rbPG"
        Me.rbPG.Size = New System.Drawing.Size(95, 21)
        Me.rbPG.TabIndex = 2
        Me.rbPG.TabStop = True
        Me.rbPG.Text = "PostgreSQL"
        Me.rbPG.UseVisualStyleBackColor = True
        'btnRepararBD
        Me.btnRepararBD.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnRepararBD.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnRepararBD.Image = My.Resources.Resources.BD_reparar
        Me.btnRepararBD.ImageFixedSize = New System.Drawing.Size(15, 15)
        Me.btnRepararBD.Location = New System.Drawing.Point(470, 160)
        Me.btnRepararBD.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRepararBD.Name = "btnRepararBD"
        Me.btnRepararBD.Size = New System.Drawing.Size(120, 30)
        Me.btnRepararBD.TabIndex = 17
        Me.btnRepararBD.Text = "Reparar base"
        'txtServidorBD
        Me.txtServidorBD.Border.Class = "TextBoxBorder"
        Me.txtServidorBD.Location = New System.Drawing.Point(110, 78)
        Me.txtServidorBD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtServidorBD.Name = "txtServidorBD"
        Me.txtServidorBD.Size = New System.Drawing.Size(200, 22)
        Me.txtServidorBD.TabIndex = 6
        'txtClaveBD
        Me.txtClaveBD.Border.Class = "TextBoxBorder"
        Me.txtClaveBD.Location = New System.Drawing.Point(420, 104)
        Me.txtClaveBD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClaveBD.Name = "txtClaveBD"
        Me.txtClaveBD.Size = New System.Drawing.Size(170, 22)
        Me.txtClaveBD.TabIndex = 12
        Me.txtClaveBD.UseSystemPasswordChar = True
        'lblClaveBD
        Me.lblClaveBD.AutoSize = True
        Me.lblClaveBD.Location = New System.Drawing.Point(330, 108)
        Me.lblClaveBD.Margin = New System.Windows.Forms.Padding(4)
        Me.lblClaveBD.Name = "lblClaveBD"
        Me.lblClaveBD.Size = New System.Drawing.Size(40, 17)
        Me.lblClaveBD.TabIndex = 11
        Me.lblClaveBD.Text = "Clave"
        'txtBD
        Me.txtBD.Border.Class = "TextBoxBorder"
        Me.txtBD.Location = New System.Drawing.Point(420, 78)
        Me.txtBD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBD.Name = "txtBD"
        Me.txtBD.Size = New System.Drawing.Size(170, 22)
        Me.txtBD.TabIndex = 8
        'rbMSSQL
        Me.rbMSSQL.AutoSize = True
        Me.rbMSSQL.Location = New System.Drawing.Point(120, 22)
        Me.rbMSSQL.Margin = New System.Windows.Forms.Padding(4)
        Me.rbMSSQL.Name = "rbMSSQL"
        Me.rbMSSQL.Size = New System.Drawing.Size(100, 21)
        Me.rbMSSQL.TabIndex = 1
        Me.rbMSSQL.TabStop = True
        Me.rbMSSQL.Text = "SQL Server"
        Me.rbMSSQL.UseVisualStyleBackColor = True
        'lblUsuarioBD
        Me.lblUsuarioBD.AutoSize = True
        Me.lblUsuarioBD.Location = New System.Drawing.Point(15, 108)
        Me.lblUsuarioBD.Margin = New System.Windows.Forms.Padding(4)
        Me.lblUsuarioBD.Name = "lblUsuarioBD"
        Me.lblUsuarioBD.Size = New System.Drawing.Size(56, 17)
        Me.lblUsuarioBD.TabIndex = 9
        Me.lblUsuarioBD.Text = "Usuario"
        'rbAccess
        Me.rbAccess.AutoSize = True
        Me.rbAccess.Location = New System.Drawing.Point(15, 22)
        Me.rbAccess.Margin = New System.Windows.Forms.Padding(4)
        Me.rbAccess.Name = "rbAccess"
        Me.rbAccess.Size = New System.Drawing.Size(70, 21)
        Me.rbAccess.TabIndex = 0
        Me.rbAccess.TabStop = True
        Me.rbAccess.Text = "Access"
        Me.rbAccess.UseVisualStyleBackColor = True
        'txtUsuarioBD
        Me.txtUsuarioBD.Border.Class = "TextBoxBorder"
        Me.txtUsuarioBD.Location = New System.Drawing.Point(110, 104)
        Me.txtUsuarioBD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUsuarioBD.Name = "txtUsuarioBD"
        Me.txtUsuarioBD.Size = New System.Drawing.Size(200, 22)
        Me.txtUsuarioBD.TabIndex = 10
        'btnRevisarBaseDatos
        Me.btnRevisarBaseDatos.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnRevisarBaseDatos.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnRevisarBaseDatos.Image = My.Resources.Resources.BD_reparar_2
        Me.btnRevisarBaseDatos.ImageFixedSize = New System.Drawing.Size(15, 15)
        Me.btnRevisarBaseDatos.Location = New System.Drawing.Point(340, 160)
        Me.btnRevisarBaseDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRevisarBaseDatos.Name = "btnRevisarBaseDatos"
        Me.btnRevisarBaseDatos.Size = New System.Drawing.Size(120, 30)
        Me.btnRevisarBaseDatos.TabIndex = 16
        Me.btnRevisarBaseDatos.Text = "Revisar base"
        'chkMantenerBD
        Me.chkMantenerBD.Location = New System.Drawing.Point(15, 132)
        Me.chkMantenerBD.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMantenerBD.Name = "chkMantenerBD"
        Me.chkMantenerBD.Size = New System.Drawing.Size(320, 23)
        Me.chkMantenerBD.TabIndex = 13
        Me.chkMantenerBD.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkMantenerBD.Text = "Mantenimiento automatico de la base de datos"
        'lblServerBD
        Me.lblServerBD.AutoSize = True
        Me.lblServerBD.Location = New System.Drawing.Point(15, 82)
        Me.lblServerBD.Margin = New System.Windows.Forms.Padding(4)
        Me.lblServerBD.Name = "lblServerBD"
        Me.lblServerBD.Size = New System.Drawing.Size(64, 17)
        Me.lblServerBD.TabIndex = 5
        Me.lblServerBD.Text = "Servidor"
        'lblBD
        Me.lblBD.AutoSize = True
        Me.lblBD.Location = New System.Drawing.Point(330, 82)
        Me.lblBD.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBD.Name = "lblBD"
        Me.lblBD.Size = New System.Drawing.Size(32, 17)
        Me.lblBD.TabIndex = 7
        Me.lblBD.Text = "Base"
        'lblDirBaseDatos
        Me.lblDirBaseDatos.AutoSize = True
        Me.lblDirBaseDatos.Location = New System.Drawing.Point(15, 54)
        Me.lblDirBaseDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDirBaseDatos.Name = "lblDirBaseDatos"
        Me.lblDirBaseDatos.Size = New System.Drawing.Size(112, 17)
        Me.lblDirBaseDatos.TabIndex = 3
        Me.lblDirBaseDatos.Text = "Archivo Access"
        'txtDirBaseDatos
        Me.txtDirBaseDatos.Border.Class = "TextBoxBorder"
        Me.txtDirBaseDatos.Location = New System.Drawing.Point(110, 50)
        Me.txtDirBaseDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDirBaseDatos.Name = "txtDirBaseDatos"
        Me.txtDirBaseDatos.Size = New System.Drawing.Size(430, 22)
        Me.txtDirBaseDatos.TabIndex = 4
        'btnConectarBD
        Me.btnConectarBD.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnConectarBD.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnConectarBD.Image = My.Resources.Resources.DBconnection
        Me.btnConectarBD.ImageFixedSize = New System.Drawing.Size(15, 15)
        Me.btnConectarBD.Location = New System.Drawing.Point(210, 160)
        Me.btnConectarBD.Margin = New System.Windows.Forms.Padding(4)
        Me.btnConectarBD.Name = "btnConectarBD"
        Me.btnConectarBD.Size = New System.Drawing.Size(120, 30)
        Me.btnConectarBD.TabIndex = 15
        Me.btnConectarBD.Text = "Conectar"
        'btnBuscarBD
        Me.btnBuscarBD.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBuscarBD.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnBuscarBD.Location = New System.Drawing.Point(550, 48)
        Me.btnBuscarBD.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBuscarBD.Name = "btnBuscarBD"
        Me.btnBuscarBD.Size = New System.Drawing.Size(40, 25)
        Me.btnBuscarBD.TabIndex = 14
        Me.btnBuscarBD.Text = "..."
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label4.Location = New System.Drawing.Point(54, 18)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "SISTEMA"
        'Panel5
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.lblSincroProxima)
        Me.Panel5.Controls.Add(Me.lblSincroUltimaFecha)
        Me.Panel5.Controls.Add(Me.lblVencimiento)
        Me.Panel5.Controls.Add(Me.lblComFin)
        Me.Panel5.Controls.Add(Me.lblComComienzo)
        Me.Panel5.Controls.Add(Me.lblComInfo)
        Me.Panel5.Controls.Add(Me.lblComEstado)
        Me.Panel5.Controls.Add(Me.lblInfo)
        Me.Panel5.Controls.Add(Me.lblIncrozk)
        Me.Panel5.Controls.Add(Me.lblStart)
        Me.Panel5.Controls.Add(Me.lblEnd)
        Me.Panel5.Controls.Add(Me.lblProcesando)
        Me.Panel5.Controls.Add(Me.pbProcesando)
        Me.Panel5.Controls.Add(Me.lblUsuario)
        Me.Panel5.Controls.Add(Me.ToolStrip1)
        Me.Panel5.Location = New System.Drawing.Point(287, 600)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1087, 145)
        Me.Panel5.TabIndex = 2
        'lblSincroProxima
        Me.lblSincroProxima.Location = New System.Drawing.Point(700, 52)
        Me.lblSincroProxima.Margin = New System.Windows.Forms.Padding(4)
        Me.lblSincroProxima.Name = "lblSincroProxima"
        Me.lblSincroProxima.Size = New System.Drawing.Size(370, 20)
        Me.lblSincroProxima.TabIndex = 14
        'lblSincroUltimaFecha
        Me.lblSincroUltimaFecha.Location = New System.Drawing.Point(700, 30)
        Me.lblSincroUltimaFecha.Margin = New System.Windows.Forms.Padding(4)
        Me.lblSincroUltimaFecha.Name = "lblSincroUltimaFecha"
        Me.lblSincroUltimaFecha.Size = New System.Drawing.Size(370, 20)
        Me.lblSincroUltimaFecha.TabIndex = 13
        'lblVencimiento
        Me.lblVencimiento.Location = New System.Drawing.Point(10, 74)
        Me.lblVencimiento.Margin = New System.Windows.Forms.Padding(4)
        Me.lblVencimiento.Name = "lblVencimiento"
        Me.lblVencimiento.Size = New System.Drawing.Size(1060, 20)
        Me.lblVencimiento.TabIndex = 12
        'lblComFin
        Me.lblComFin.Location = New System.Drawing.Point(460, 52)
        Me.lblComFin.Margin = New System.Windows.Forms.Padding(4)
        Me.lblComFin.Name = "lblComFin"
        Me.lblComFin.Size = New System.Drawing.Size(230, 20)
        Me.lblComFin.TabIndex = 11
        'lblComComienzo
        Me.lblComComienzo.Location = New System.Drawing.Point(460, 30)
        Me.lblComComienzo.Margin = New System.Windows.Forms.Padding(4)
        Me.lblComComienzo.Name = "lblComComienzo"
        Me.lblComComienzo.Size = New System.Drawing.Size(230, 20)
        Me.lblComComienzo.TabIndex = 10
        'lblComInfo
        Me.lblComInfo.Location = New System.Drawing.Point(10, 52)
        Me.lblComInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.lblComInfo.Name = "lblComInfo"
        Me.lblComInfo.Size = New System.Drawing.Size(440, 20)
        Me.lblComInfo.TabIndex = 9
        'lblComEstado
        Me.lblComEstado.Location = New System.Drawing.Point(10, 30)
        Me.lblComEstado.Margin = New System.Windows.Forms.Padding(4)
        Me.lblComEstado.Name = "lblComEstado"
        Me.lblComEstado.Size = New System.Drawing.Size(440, 20)
        Me.lblComEstado.TabIndex = 8
        'lblInfo
        Me.lblInfo.Location = New System.Drawing.Point(460, 8)
        Me.lblInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(610, 20)
        Me.lblInfo.TabIndex = 7
        'lblIncrozk
        Me.lblIncrozk.Location = New System.Drawing.Point(700, 74)
        Me.lblIncrozk.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIncrozk.Name = "lblIncrozk"
        Me.lblIncrozk.Size = New System.Drawing.Size(370, 20)
        Me.lblIncrozk.TabIndex = 6
        'lblStart
        Me.lblStart.Location = New System.Drawing.Point(200, 8)
        Me.lblStart.Margin = New System.Windows.Forms.Padding(4)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(120, 20)
        Me.lblStart.TabIndex = 5
        'lblEnd
        Me.lblEnd.Location = New System.Drawing.Point(330, 8)
        Me.lblEnd.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(120, 20)
        Me.lblEnd.TabIndex = 4
        'lblProcesando
        Me.lblProcesando.Location = New System.Drawing.Point(40, 8)
        Me.lblProcesando.Margin = New System.Windows.Forms.Padding(4)
        Me.lblProcesando.Name = "lblProcesando"
        Me.lblProcesando.Size = New System.Drawing.Size(150, 20)
        Me.lblProcesando.TabIndex = 3
        'pbProcesando
        Me.pbProcesando.Location = New System.Drawing.Point(10, 6)
        Me.pbProcesando.Margin = New System.Windows.Forms.Padding(4)
        Me.pbProcesando.Name = "pbProcesando"
        Me.pbProcesando.Size = New System.Drawing.Size(24, 24)
        Me.pbProcesando.TabIndex = 2
        Me.pbProcesando.TabStop = False
        Me.pbProcesando.Visible = False
        'lblUsuario
        Me.lblUsuario.Location = New System.Drawing.Point(10, 96)
        Me.lblUsuario.Margin = New System.Windows.Forms.Padding(4)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(440, 20)
        Me.lblUsuario.TabIndex = 1
        Me.lblUsuario.Text = "No ha iniciado sesion"
        'ToolStrip1
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripLabel2, Me.ToolStripSeparator3, Me.ToolStripLabel4, Me.ToolStripSeparator1, Me.lblTituloEstadoProceso, Me.ToolStripSeparator2, Me.ToolStripLabel5, Me.lblGrabar, Me.ToolStripLabel6, Me.lblSalir})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 0
        'ToolStripLabel1
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "  "
        'ToolStripLabel2
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Text = "  "
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        'ToolStripLabel4
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Text = "  "
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        'lblTituloEstadoProceso
        Me.lblTituloEstadoProceso.Name = "lblTituloEstadoProceso"
        Me.lblTituloEstadoProceso.Text = "Estado del proceso"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        'ToolStripLabel5
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Text = "  "
        'lblGrabar
        Me.lblGrabar.Name = "lblGrabar"
        Me.lblGrabar.Text = "Grabe los cambios antes de salir"
        Me.lblGrabar.Visible = False
        'ToolStripLabel6
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Text = "  "
        'lblSalir
        Me.lblSalir.Name = "lblSalir"
        Me.lblSalir.Text = "Salir"
        Me.lblSalir.IsLink = True
        'explorerBar1
        Me.explorerBar1.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.explorerBar1.BackColor = System.Drawing.SystemColors.Control
        Me.explorerBar1.BackStyle.BackColor = System.Drawing.SystemColors.Control
        Me.explorerBar1.BackStyle.BackColor2 = System.Drawing.SystemColors.ControlLight
        Me.explorerBar1.BackStyle.BackColorGradientAngle = 90
        Me.explorerBar1.GroupImages = Nothing
        Me.explorerBar1.Groups.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ebgSIS, Me.ebgCOM, Me.ebgPER, Me.ebgASIS, Me.ebgChekinXXI})
        Me.explorerBar1.Images = Nothing
        Me.explorerBar1.Location = New System.Drawing.Point(1, 108)
        Me.explorerBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.explorerBar1.Name = "explorerBar1"
        Me.explorerBar1.Size = New System.Drawing.Size(280, 637)
        Me.explorerBar1.TabIndex = 1
        Me.explorerBar1.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.ListView
        Me.explorerBar1.ThemeAware = True
        'ebgSIS
        Me.ebgSIS.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ebgSIS.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgSIS.BackStyle.BorderBottomWidth = 1
        Me.ebgSIS.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebgSIS.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgSIS.BackStyle.BorderLeftWidth = 1
        Me.ebgSIS.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgSIS.BackStyle.BorderRightWidth = 1
        Me.ebgSIS.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebgSIS.ExpandBackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.ebgSIS.ExpandBorderColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ebgSIS.Expanded = True
        Me.ebgSIS.ExpandForeColor = System.Drawing.Color.White
        Me.ebgSIS.ExpandHotBackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.ebgSIS.ExpandHotBorderColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ebgSIS.ExpandHotForeColor = System.Drawing.Color.White
        Me.ebgSIS.Name = "ebgSIS"
        Me.ebgSIS.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnSistemaCfg, Me.btnSistemaUsuarios, Me.btnAuditoria, Me.btnMantenimiento, Me.btnAutomatizarReportes, Me.btnLogout, Me.ButtonItem3})
        Me.ebgSIS.Text = "Sistema"
        Me.ebgSIS.TitleHotStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.ebgSIS.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ebgSIS.TitleHotStyle.CornerDiameter = 3
        Me.ebgSIS.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgSIS.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgSIS.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ebgSIS.TitleStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.ebgSIS.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ebgSIS.TitleStyle.CornerDiameter = 3
        Me.ebgSIS.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgSIS.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgSIS.TitleStyle.TextColor = System.Drawing.Color.White
        Me.ebgSIS.XPSpecialGroup = True
        'btnSistemaCfg
        Me.btnSistemaCfg.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnSistemaCfg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSistemaCfg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnSistemaCfg.HotFontUnderline = True
        Me.btnSistemaCfg.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnSistemaCfg.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnSistemaCfg.Name = "btnSistemaCfg"
        Me.btnSistemaCfg.Text = "Configuracion general"
        'btnSistemaUsuarios
        Me.btnSistemaUsuarios.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnSistemaUsuarios.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSistemaUsuarios.Enabled = False
        Me.btnSistemaUsuarios.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnSistemaUsuarios.HotFontUnderline = True
        Me.btnSistemaUsuarios.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnSistemaUsuarios.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnSistemaUsuarios.Name = "btnSistemaUsuarios"
        Me.btnSistemaUsuarios.Text = "ABM Usuarios"
        'btnAuditoria
        Me.btnAuditoria.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAuditoria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAuditoria.Enabled = False
        Me.btnAuditoria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnAuditoria.HotFontUnderline = True
        Me.btnAuditoria.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnAuditoria.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnAuditoria.Name = "btnAuditoria"
        Me.btnAuditoria.Text = "Auditoria"
        'btnMantenimiento
        Me.btnMantenimiento.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnMantenimiento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMantenimiento.Enabled = False
        Me.btnMantenimiento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnMantenimiento.HotFontUnderline = True
        Me.btnMantenimiento.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnMantenimiento.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnMantenimiento.Name = "btnMantenimiento"
        Me.btnMantenimiento.Text = "Mantenimiento"
        'btnAutomatizarReportes
        Me.btnAutomatizarReportes.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAutomatizarReportes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAutomatizarReportes.Enabled = False
        Me.btnAutomatizarReportes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnAutomatizarReportes.HotFontUnderline = True
        Me.btnAutomatizarReportes.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnAutomatizarReportes.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnAutomatizarReportes.Name = "btnAutomatizarReportes"
        Me.btnAutomatizarReportes.Text = "Envio automatico de reportes"
        'btnLogout
        Me.btnLogout.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnLogout.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLogout.Enabled = False
        Me.btnLogout.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnLogout.HotFontUnderline = True
        Me.btnLogout.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnLogout.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnLogout.Name = "btnLogout"
        Me.btnLogout.Text = "Cerrar sesion"
        'ButtonItem3
        Me.ButtonItem3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonItem3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ButtonItem3.HotFontUnderline = True
        Me.ButtonItem3.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.ButtonItem3.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.Text = "Salir"
        'ebgCOM
        Me.ebgCOM.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ebgCOM.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgCOM.BackStyle.BorderBottomWidth = 1
        Me.ebgCOM.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebgCOM.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgCOM.BackStyle.BorderLeftWidth = 1
        Me.ebgCOM.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgCOM.BackStyle.BorderRightWidth = 1
        Me.ebgCOM.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebgCOM.ExpandBackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.ebgCOM.ExpandBorderColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ebgCOM.Expanded = True
        Me.ebgCOM.ExpandForeColor = System.Drawing.Color.White
        Me.ebgCOM.ExpandHotBackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.ebgCOM.ExpandHotBorderColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ebgCOM.ExpandHotForeColor = System.Drawing.Color.White
        Me.ebgCOM.Name = "ebgCOM"
        Me.ebgCOM.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnComunicacionCfg, Me.btnComunicacionEstaciones, Me.btnComunicacionRelojes, Me.btnRegistros, Me.btnDownload, Me.btnUpload, Me.btnMonitor})
        Me.ebgCOM.Text = "Comunicacion"
        Me.ebgCOM.TitleHotStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.ebgCOM.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ebgCOM.TitleHotStyle.CornerDiameter = 3
        Me.ebgCOM.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgCOM.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgCOM.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ebgCOM.TitleStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.ebgCOM.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ebgCOM.TitleStyle.CornerDiameter = 3
        Me.ebgCOM.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgCOM.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgCOM.TitleStyle.TextColor = System.Drawing.Color.White
        Me.ebgCOM.XPSpecialGroup = True
        'btnComunicacionCfg
        Me.btnComunicacionCfg.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnComunicacionCfg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnComunicacionCfg.Enabled = False
        Me.btnComunicacionCfg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnComunicacionCfg.HotFontUnderline = True
        Me.btnComunicacionCfg.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnComunicacionCfg.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnComunicacionCfg.Name = "btnComunicacionCfg"
        Me.btnComunicacionCfg.Text = "Parametros"
        'btnComunicacionEstaciones
        Me.btnComunicacionEstaciones.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnComunicacionEstaciones.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnComunicacionEstaciones.Enabled = False
        Me.btnComunicacionEstaciones.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnComunicacionEstaciones.HotFontUnderline = True
        Me.btnComunicacionEstaciones.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnComunicacionEstaciones.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnComunicacionEstaciones.Name = "btnComunicacionEstaciones"
        Me.btnComunicacionEstaciones.Text = "Estaciones"
        'btnComunicacionRelojes
        Me.btnComunicacionRelojes.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnComunicacionRelojes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnComunicacionRelojes.Enabled = False
        Me.btnComunicacionRelojes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnComunicacionRelojes.HotFontUnderline = True
        Me.btnComunicacionRelojes.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnComunicacionRelojes.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnComunicacionRelojes.Name = "btnComunicacionRelojes"
        Me.btnComunicacionRelojes.Text = "ABM Registradores"
        'btnRegistros
        Me.btnRegistros.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnRegistros.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRegistros.Enabled = False
        Me.btnRegistros.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnRegistros.HotFontUnderline = True
        Me.btnRegistros.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnRegistros.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnRegistros.Name = "btnRegistros"
        Me.btnRegistros.Text = "Gestion de registraciones"
        'btnDownload
        Me.btnDownload.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnDownload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDownload.Enabled = False
        Me.btnDownload.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnDownload.HotFontUnderline = True
        Me.btnDownload.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnDownload.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Text = "Descargar huellas e info de personas"
        'btnUpload
        Me.btnUpload.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnUpload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpload.Enabled = False
        Me.btnUpload.ForeColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.btnUpload.HotFontUnderline = True
        Me.btnUpload.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.btnUpload.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Text = "Subir huellas e info de personas"
    End Sub

End Class
