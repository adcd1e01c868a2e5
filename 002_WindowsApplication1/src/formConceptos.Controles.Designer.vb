Partial Class formConceptos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrabarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CerrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelDatos = New System.Windows.Forms.Panel()
        Me.txtExportacionHsNocturnas = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDHsNocturnas = New DevComponents.DotNetBar.LabelX()
        Me.iiTolHsNocturnas = New DevComponents.Editors.IntegerInput()
        Me.iiULHsNocturnas = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoHsNocturnas = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaHsNocturnas = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExportacionNocExtFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDNocExtFeriado = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLNocExtFeriado = New DevComponents.Editors.IntegerInput()
        Me.iiULNocExtFeriado = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoNocExtFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaNocExtFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoExtrasFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDExtrasFeriado = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLExtrasFeriado = New DevComponents.Editors.IntegerInput()
        Me.iiULExtrasFeriado = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoExtrasFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaExtrasFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoPremio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoDFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEXpoDTrabajados = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoVAnticipada = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoVTarde = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoDAusencia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoReales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.lblIDPremio = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLPremio = New DevComponents.Editors.IntegerInput()
        Me.iiULPremio = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoPremio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaPremio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDDFeriado = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLDFeriado = New DevComponents.Editors.IntegerInput()
        Me.iiULDFeriado = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoDFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaDFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDDTrabajados = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLDTrabajados = New DevComponents.Editors.IntegerInput()
        Me.iiULDTrabajados = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoDTrabajados = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaDTrabajados = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDVAnticipada = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLVAnticipada = New DevComponents.Editors.IntegerInput()
        Me.iiULVAnticipada = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoVAnticipada = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaVAnticipada = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDVTarde = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLVTarde = New DevComponents.Editors.IntegerInput()
        Me.iiULVTarde = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoVTarde = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaVTarde = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDDAusencia = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLDAusencia = New DevComponents.Editors.IntegerInput()
        Me.iiULDAusencia = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoDAusencia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaDAusencia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDReales = New DevComponents.DotNetBar.LabelX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLReales = New DevComponents.Editors.IntegerInput()
        Me.iiULReales = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoReales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaReales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.txtExpoPosibles = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoAusencia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoAnticipada = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoTarde = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoPausaExceso = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoPausa = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoNocExtrasId5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoNocExtrasId4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoNocExtrasId3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoNocNormales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoExtrasId5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoExtrasId4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoExtrasId3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoNormales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.lblIDPosibles = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLPosibles = New DevComponents.Editors.IntegerInput()
        Me.iiULPosibles = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoPosibles = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaPosibles = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDAusencia = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLAusencia = New DevComponents.Editors.IntegerInput()
        Me.iiULAusencia = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoAusencia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaAusencia = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDAnticipada = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLAnticipada = New DevComponents.Editors.IntegerInput()
        Me.iiULAnticipada = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoAnticipada = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaAnticipada = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDTarde = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLTarde = New DevComponents.Editors.IntegerInput()
        Me.iiULTarde = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoTarde = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaTarde = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDPausaExceso = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLPausaExceso = New DevComponents.Editors.IntegerInput()
        Me.iiULPausaExceso = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoPausaExceso = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaPausaExceso = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDPausa = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLPausa = New DevComponents.Editors.IntegerInput()
        Me.iiULPausa = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoPausa = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaPausa = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDNocExtrasId5 = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLNocExtrasId5 = New DevComponents.Editors.IntegerInput()
        Me.iiULNocExtrasId5 = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoNocExtrasId5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaNocExtrasId5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDNocExtrasId4 = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLNocExtrasId4 = New DevComponents.Editors.IntegerInput()
        Me.iiULNocExtrasId4 = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoNocExtrasId4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaNocExtrasId4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDNocExtrasId3 = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLNocExtrasId3 = New DevComponents.Editors.IntegerInput()
        Me.iiULNocExtrasId3 = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoNocExtrasId3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaNocExtrasId3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDNocNormales = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLNocNormales = New DevComponents.Editors.IntegerInput()
        Me.iiULNocNormales = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoNocNormales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaNocNormales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDExtrasId5 = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLExtrasId5 = New DevComponents.Editors.IntegerInput()
        Me.iiULExtrasId5 = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoExtrasId5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaExtrasId5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDExtrasId4 = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLExtrasId4 = New DevComponents.Editors.IntegerInput()
        Me.iiULExtrasId4 = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoExtrasId4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaExtrasId4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDExtrasId3 = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLExtrasId3 = New DevComponents.Editors.IntegerInput()
        Me.iiULExtrasId3 = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoExtrasId3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaExtrasId3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDNormales = New DevComponents.DotNetBar.LabelX()
        Me.lblX = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLNormales = New DevComponents.Editors.IntegerInput()
        Me.iiULNormales = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoNormales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaNormales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.panelDatos.SuspendLayout()
        CType(Me.iiTolHsNocturnas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULHsNocturnas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLNocExtFeriado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULNocExtFeriado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLExtrasFeriado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULExtrasFeriado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLPremio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULPremio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLDFeriado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULDFeriado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLDTrabajados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULDTrabajados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLVAnticipada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULVAnticipada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLVTarde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULVTarde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLDAusencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULDAusencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLReales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULReales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLPosibles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULPosibles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLAusencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULAusencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLAnticipada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULAnticipada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLTarde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULTarde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLPausaExceso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULPausaExceso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLPausa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULPausa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLNocExtrasId5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULNocExtrasId5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLNocExtrasId4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULNocExtrasId4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLNocExtrasId3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULNocExtrasId3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLNocNormales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULNocNormales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLExtrasId5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULExtrasId5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLExtrasId4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULExtrasId4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLExtrasId3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULExtrasId3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLNormales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULNormales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        'Panel1
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(16, 33)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(93, 550)
        Me.Panel1.TabIndex = 0
        'ToolStrip1
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGrabar, Me.ToolStripSeparator1, Me.tsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(96, 550)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        'btnGrabar
        Me.btnGrabar.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btnGrabar.Image = My.Resources.Resources.grabar41
        Me.btnGrabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(94, 81)
        Me.btnGrabar.Text = "Grabar"
        Me.btnGrabar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(94, 6)
        'tsbSalir
        Me.tsbSalir.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tsbSalir.Image = My.Resources.Resources.salir11
        Me.tsbSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(94, 69)
        Me.tsbSalir.Text = "Salir"
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'MenuStrip1
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1295, 28)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        'MenuToolStripMenuItem
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrabarToolStripMenuItem, Me.CerrarToolStripMenuItem})
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(58, 24)
        Me.MenuToolStripMenuItem.Text = "Menu"
        'GrabarToolStripMenuItem
        Me.GrabarToolStripMenuItem.Name = "GrabarToolStripMenuItem"
        Me.GrabarToolStripMenuItem.Size = New System.Drawing.Size(129, 26)
        Me.GrabarToolStripMenuItem.Text = "Grabar"
        'CerrarToolStripMenuItem
        Me.CerrarToolStripMenuItem.Name = "CerrarToolStripMenuItem"
        Me.CerrarToolStripMenuItem.Size = New System.Drawing.Size(129, 26)
        Me.CerrarToolStripMenuItem.Text = "Salir"
        'panelDatos
        Me.panelDatos.Controls.Add(Me.txtExportacionHsNocturnas)
        Me.panelDatos.Controls.Add(Me.lblIDHsNocturnas)
        Me.panelDatos.Controls.Add(Me.iiTolHsNocturnas)
        Me.panelDatos.Controls.Add(Me.iiULHsNocturnas)
        Me.panelDatos.Controls.Add(Me.txtCodigoHsNocturnas)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaHsNocturnas)
        Me.panelDatos.Controls.Add(Me.txtExportacionNocExtFeriado)
        Me.panelDatos.Controls.Add(Me.lblIDNocExtFeriado)
        Me.panelDatos.Controls.Add(Me.iiTOLNocExtFeriado)
        Me.panelDatos.Controls.Add(Me.iiULNocExtFeriado)
        Me.panelDatos.Controls.Add(Me.txtCodigoNocExtFeriado)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaNocExtFeriado)
        Me.panelDatos.Controls.Add(Me.txtExpoExtrasFeriado)
        Me.panelDatos.Controls.Add(Me.lblIDExtrasFeriado)
        Me.panelDatos.Controls.Add(Me.iiTOLExtrasFeriado)
        Me.panelDatos.Controls.Add(Me.iiULExtrasFeriado)
        Me.panelDatos.Controls.Add(Me.txtCodigoExtrasFeriado)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaExtrasFeriado)
        Me.panelDatos.Controls.Add(Me.txtExpoPremio)
        Me.panelDatos.Controls.Add(Me.txtExpoDFeriado)
        Me.panelDatos.Controls.Add(Me.txtEXpoDTrabajados)
        Me.panelDatos.Controls.Add(Me.txtExpoVAnticipada)
        Me.panelDatos.Controls.Add(Me.txtExpoVTarde)
        Me.panelDatos.Controls.Add(Me.txtExpoDAusencia)
        Me.panelDatos.Controls.Add(Me.txtExpoReales)
        Me.panelDatos.Controls.Add(Me.LabelX6)
        Me.panelDatos.Controls.Add(Me.lblIDPremio)
        Me.panelDatos.Controls.Add(Me.iiTOLPremio)
        Me.panelDatos.Controls.Add(Me.iiULPremio)
        Me.panelDatos.Controls.Add(Me.txtCodigoPremio)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaPremio)
        Me.panelDatos.Controls.Add(Me.lblIDDFeriado)
        Me.panelDatos.Controls.Add(Me.iiTOLDFeriado)
        Me.panelDatos.Controls.Add(Me.iiULDFeriado)
        Me.panelDatos.Controls.Add(Me.txtCodigoDFeriado)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaDFeriado)
        Me.panelDatos.Controls.Add(Me.lblIDDTrabajados)
        Me.panelDatos.Controls.Add(Me.iiTOLDTrabajados)
        Me.panelDatos.Controls.Add(Me.iiULDTrabajados)
        Me.panelDatos.Controls.Add(Me.txtCodigoDTrabajados)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaDTrabajados)
        Me.panelDatos.Controls.Add(Me.lblIDVAnticipada)
        Me.panelDatos.Controls.Add(Me.iiTOLVAnticipada)
        Me.panelDatos.Controls.Add(Me.iiULVAnticipada)
        Me.panelDatos.Controls.Add(Me.txtCodigoVAnticipada)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaVAnticipada)
        Me.panelDatos.Controls.Add(Me.lblIDVTarde)
        Me.panelDatos.Controls.Add(Me.iiTOLVTarde)
        Me.panelDatos.Controls.Add(Me.iiULVTarde)
        Me.panelDatos.Controls.Add(Me.txtCodigoVTarde)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaVTarde)
        Me.panelDatos.Controls.Add(Me.lblIDDAusencia)
        Me.panelDatos.Controls.Add(Me.iiTOLDAusencia)
        Me.panelDatos.Controls.Add(Me.iiULDAusencia)
        Me.panelDatos.Controls.Add(Me.txtCodigoDAusencia)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaDAusencia)
        Me.panelDatos.Controls.Add(Me.lblIDReales)
        Me.panelDatos.Controls.Add(Me.LabelX21)
        Me.panelDatos.Controls.Add(Me.iiTOLReales)
        Me.panelDatos.Controls.Add(Me.iiULReales)
        Me.panelDatos.Controls.Add(Me.txtCodigoReales)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaReales)
        Me.panelDatos.Controls.Add(Me.LabelX22)
        Me.panelDatos.Controls.Add(Me.LabelX23)
        Me.panelDatos.Controls.Add(Me.LabelX24)
        Me.panelDatos.Controls.Add(Me.LabelX25)
        Me.panelDatos.Controls.Add(Me.txtExpoPosibles)
        Me.panelDatos.Controls.Add(Me.txtExpoAusencia)
        Me.panelDatos.Controls.Add(Me.txtExpoAnticipada)
        Me.panelDatos.Controls.Add(Me.txtExpoTarde)
        Me.panelDatos.Controls.Add(Me.txtExpoPausaExceso)
        Me.panelDatos.Controls.Add(Me.txtExpoPausa)
        Me.panelDatos.Controls.Add(Me.txtExpoNocExtrasId5)
        Me.panelDatos.Controls.Add(Me.txtExpoNocExtrasId4)
        Me.panelDatos.Controls.Add(Me.txtExpoNocExtrasId3)
        Me.panelDatos.Controls.Add(Me.txtExpoNocNormales)
        Me.panelDatos.Controls.Add(Me.txtExpoExtrasId5)
        Me.panelDatos.Controls.Add(Me.txtExpoExtrasId4)
        Me.panelDatos.Controls.Add(Me.txtExpoExtrasId3)
        Me.panelDatos.Controls.Add(Me.txtExpoNormales)
        Me.panelDatos.Controls.Add(Me.LabelX5)
        Me.panelDatos.Controls.Add(Me.lblIDPosibles)
        Me.panelDatos.Controls.Add(Me.iiTOLPosibles)
        Me.panelDatos.Controls.Add(Me.iiULPosibles)
        Me.panelDatos.Controls.Add(Me.txtCodigoPosibles)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaPosibles)
        Me.panelDatos.Controls.Add(Me.lblIDAusencia)
        Me.panelDatos.Controls.Add(Me.iiTOLAusencia)
        Me.panelDatos.Controls.Add(Me.iiULAusencia)
        Me.panelDatos.Controls.Add(Me.txtCodigoAusencia)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaAusencia)
        Me.panelDatos.Controls.Add(Me.lblIDAnticipada)
        Me.panelDatos.Controls.Add(Me.iiTOLAnticipada)
        Me.panelDatos.Controls.Add(Me.iiULAnticipada)
        Me.panelDatos.Controls.Add(Me.txtCodigoAnticipada)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaAnticipada)
        Me.panelDatos.Controls.Add(Me.lblIDTarde)
        Me.panelDatos.Controls.Add(Me.iiTOLTarde)
        Me.panelDatos.Controls.Add(Me.iiULTarde)
        Me.panelDatos.Controls.Add(Me.txtCodigoTarde)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaTarde)
        Me.panelDatos.Controls.Add(Me.lblIDPausaExceso)
        Me.panelDatos.Controls.Add(Me.iiTOLPausaExceso)
        Me.panelDatos.Controls.Add(Me.iiULPausaExceso)
        Me.panelDatos.Controls.Add(Me.txtCodigoPausaExceso)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaPausaExceso)
        Me.panelDatos.Controls.Add(Me.lblIDPausa)
        Me.panelDatos.Controls.Add(Me.iiTOLPausa)
        Me.panelDatos.Controls.Add(Me.iiULPausa)
        Me.panelDatos.Controls.Add(Me.txtCodigoPausa)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaPausa)
        Me.panelDatos.Controls.Add(Me.lblIDNocExtrasId5)
        Me.panelDatos.Controls.Add(Me.iiTOLNocExtrasId5)
        Me.panelDatos.Controls.Add(Me.iiULNocExtrasId5)
        Me.panelDatos.Controls.Add(Me.txtCodigoNocExtrasId5)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaNocExtrasId5)
        Me.panelDatos.Controls.Add(Me.lblIDNocExtrasId4)
        Me.panelDatos.Controls.Add(Me.iiTOLNocExtrasId4)
        Me.panelDatos.Controls.Add(Me.iiULNocExtrasId4)
        Me.panelDatos.Controls.Add(Me.txtCodigoNocExtrasId4)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaNocExtrasId4)
        Me.panelDatos.Controls.Add(Me.lblIDNocExtrasId3)
        Me.panelDatos.Controls.Add(Me.iiTOLNocExtrasId3)
        Me.panelDatos.Controls.Add(Me.iiULNocExtrasId3)
        Me.panelDatos.Controls.Add(Me.txtCodigoNocExtrasId3)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaNocExtrasId3)
        Me.panelDatos.Controls.Add(Me.lblIDNocNormales)
        Me.panelDatos.Controls.Add(Me.iiTOLNocNormales)
        Me.panelDatos.Controls.Add(Me.iiULNocNormales)
        Me.panelDatos.Controls.Add(Me.txtCodigoNocNormales)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaNocNormales)
        Me.panelDatos.Controls.Add(Me.lblIDExtrasId5)
        Me.panelDatos.Controls.Add(Me.iiTOLExtrasId5)
        Me.panelDatos.Controls.Add(Me.iiULExtrasId5)
        Me.panelDatos.Controls.Add(Me.txtCodigoExtrasId5)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaExtrasId5)
        Me.panelDatos.Controls.Add(Me.lblIDExtrasId4)
        Me.panelDatos.Controls.Add(Me.iiTOLExtrasId4)
        Me.panelDatos.Controls.Add(Me.iiULExtrasId4)
        Me.panelDatos.Controls.Add(Me.txtCodigoExtrasId4)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaExtrasId4)
        Me.panelDatos.Controls.Add(Me.lblIDExtrasId3)
        Me.panelDatos.Controls.Add(Me.iiTOLExtrasId3)
        Me.panelDatos.Controls.Add(Me.iiULExtrasId3)
        Me.panelDatos.Controls.Add(Me.txtCodigoExtrasId3)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaExtrasId3)
        Me.panelDatos.Controls.Add(Me.lblIDNormales)
        Me.panelDatos.Controls.Add(Me.lblX)
        Me.panelDatos.Controls.Add(Me.iiTOLNormales)
        Me.panelDatos.Controls.Add(Me.iiULNormales)
        Me.panelDatos.Controls.Add(Me.txtCodigoNormales)
        Me.panelDatos.Controls.Add(Me.txtEtiquetaNormales)
        Me.panelDatos.Controls.Add(Me.LabelX4)
        Me.panelDatos.Controls.Add(Me.LabelX3)
        Me.panelDatos.Controls.Add(Me.LabelX2)
        Me.panelDatos.Controls.Add(Me.LabelX1)
        Me.panelDatos.Controls.Add(Me.ToolStrip2)
        Me.panelDatos.Location = New System.Drawing.Point(117, 32)
        Me.panelDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.panelDatos.Name = "panelDatos"
        Me.panelDatos.Size = New System.Drawing.Size(1161, 550)
        Me.panelDatos.TabIndex = 2
        'txtExportacionHsNocturnas
        Me.txtExportacionHsNocturnas.Border.Class = "TextBoxBorder"
        Me.txtExportacionHsNocturnas.Location = New System.Drawing.Point(1021, 311)
        Me.txtExportacionHsNocturnas.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExportacionHsNocturnas.Name = "txtExportacionHsNocturnas"
        Me.txtExportacionHsNocturnas.Size = New System.Drawing.Size(110, 22)
        Me.txtExportacionHsNocturnas.TabIndex = 189
        'lblIDHsNocturnas
        Me.lblIDHsNocturnas.AutoSize = True
        Me.lblIDHsNocturnas.Location = New System.Drawing.Point(587, 318)
        Me.lblIDHsNocturnas.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDHsNocturnas.Name = "lblIDHsNocturnas"
        Me.lblIDHsNocturnas.Size = New System.Drawing.Size(29, 17)
        Me.lblIDHsNocturnas.TabIndex = 190
        Me.lblIDHsNocturnas.Text = "lblID"
        'iiTolHsNocturnas
        Me.iiTolHsNocturnas.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTolHsNocturnas.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTolHsNocturnas.Enabled = False
        Me.iiTolHsNocturnas.Location = New System.Drawing.Point(955, 311)
        Me.iiTolHsNocturnas.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTolHsNocturnas.Name = "iiTolHsNocturnas"
        Me.iiTolHsNocturnas.ShowUpDown = True
        Me.iiTolHsNocturnas.Size = New System.Drawing.Size(59, 22)
        Me.iiTolHsNocturnas.TabIndex = 188
        'iiULHsNocturnas
        Me.iiULHsNocturnas.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULHsNocturnas.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULHsNocturnas.Enabled = False
        Me.iiULHsNocturnas.Location = New System.Drawing.Point(891, 313)
        Me.iiULHsNocturnas.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULHsNocturnas.Name = "iiULHsNocturnas"
        Me.iiULHsNocturnas.ShowUpDown = True
        Me.iiULHsNocturnas.Size = New System.Drawing.Size(59, 22)
        Me.iiULHsNocturnas.TabIndex = 187
        'txtCodigoHsNocturnas
        Me.txtCodigoHsNocturnas.Border.Class = "TextBoxBorder"
        Me.txtCodigoHsNocturnas.Location = New System.Drawing.Point(812, 311)
        Me.txtCodigoHsNocturnas.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoHsNocturnas.Name = "txtCodigoHsNocturnas"
        Me.txtCodigoHsNocturnas.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoHsNocturnas.TabIndex = 186
        'txtEtiquetaHsNocturnas
        Me.txtEtiquetaHsNocturnas.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaHsNocturnas.Location = New System.Drawing.Point(623, 311)
        Me.txtEtiquetaHsNocturnas.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaHsNocturnas.Name = "txtEtiquetaHsNocturnas"
        Me.txtEtiquetaHsNocturnas.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaHsNocturnas.TabIndex = 185
        'txtExportacionNocExtFeriado
        Me.txtExportacionNocExtFeriado.Border.Class = "TextBoxBorder"
        Me.txtExportacionNocExtFeriado.Location = New System.Drawing.Point(1021, 281)
        Me.txtExportacionNocExtFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExportacionNocExtFeriado.Name = "txtExportacionNocExtFeriado"
        Me.txtExportacionNocExtFeriado.Size = New System.Drawing.Size(110, 22)
        Me.txtExportacionNocExtFeriado.TabIndex = 183
        'lblIDNocExtFeriado
        Me.lblIDNocExtFeriado.AutoSize = True
        Me.lblIDNocExtFeriado.Location = New System.Drawing.Point(587, 287)
        Me.lblIDNocExtFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDNocExtFeriado.Name = "lblIDNocExtFeriado"
        Me.lblIDNocExtFeriado.Size = New System.Drawing.Size(29, 17)
        Me.lblIDNocExtFeriado.TabIndex = 184
        Me.lblIDNocExtFeriado.Text = "lblID"
        'iiTOLNocExtFeriado
        Me.iiTOLNocExtFeriado.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLNocExtFeriado.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLNocExtFeriado.Location = New System.Drawing.Point(955, 281)
        Me.iiTOLNocExtFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLNocExtFeriado.Name = "iiTOLNocExtFeriado"
        Me.iiTOLNocExtFeriado.ShowUpDown = True
        Me.iiTOLNocExtFeriado.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLNocExtFeriado.TabIndex = 182
        'iiULNocExtFeriado
        Me.iiULNocExtFeriado.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULNocExtFeriado.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULNocExtFeriado.Location = New System.Drawing.Point(891, 282)
        Me.iiULNocExtFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULNocExtFeriado.Name = "iiULNocExtFeriado"
        Me.iiULNocExtFeriado.ShowUpDown = True
        Me.iiULNocExtFeriado.Size = New System.Drawing.Size(59, 22)
        Me.iiULNocExtFeriado.TabIndex = 181
        'txtCodigoNocExtFeriado
        Me.txtCodigoNocExtFeriado.Border.Class = "TextBoxBorder"
        Me.txtCodigoNocExtFeriado.Location = New System.Drawing.Point(812, 281)
        Me.txtCodigoNocExtFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoNocExtFeriado.Name = "txtCodigoNocExtFeriado"
        Me.txtCodigoNocExtFeriado.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoNocExtFeriado.TabIndex = 180
        'txtEtiquetaNocExtFeriado
        Me.txtEtiquetaNocExtFeriado.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaNocExtFeriado.Location = New System.Drawing.Point(623, 281)
        Me.txtEtiquetaNocExtFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaNocExtFeriado.Name = "txtEtiquetaNocExtFeriado"
        Me.txtEtiquetaNocExtFeriado.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaNocExtFeriado.TabIndex = 179
        'txtExpoExtrasFeriado
        Me.txtExpoExtrasFeriado.Border.Class = "TextBoxBorder"
        Me.txtExpoExtrasFeriado.Location = New System.Drawing.Point(453, 183)
        Me.txtExpoExtrasFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoExtrasFeriado.Name = "txtExpoExtrasFeriado"
        Me.txtExpoExtrasFeriado.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoExtrasFeriado.TabIndex = 25
        'lblIDExtrasFeriado
        Me.lblIDExtrasFeriado.AutoSize = True
        Me.lblIDExtrasFeriado.Location = New System.Drawing.Point(19, 190)
        Me.lblIDExtrasFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDExtrasFeriado.Name = "lblIDExtrasFeriado"
        Me.lblIDExtrasFeriado.Size = New System.Drawing.Size(29, 17)
        Me.lblIDExtrasFeriado.TabIndex = 178
        Me.lblIDExtrasFeriado.Text = "lblID"
        'iiTOLExtrasFeriado
        Me.iiTOLExtrasFeriado.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLExtrasFeriado.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLExtrasFeriado.Location = New System.Drawing.Point(387, 183)
        Me.iiTOLExtrasFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLExtrasFeriado.Name = "iiTOLExtrasFeriado"
        Me.iiTOLExtrasFeriado.ShowUpDown = True
        Me.iiTOLExtrasFeriado.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLExtrasFeriado.TabIndex = 24
        'iiULExtrasFeriado
        Me.iiULExtrasFeriado.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULExtrasFeriado.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULExtrasFeriado.Location = New System.Drawing.Point(323, 185)
        Me.iiULExtrasFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULExtrasFeriado.Name = "iiULExtrasFeriado"
        Me.iiULExtrasFeriado.ShowUpDown = True
        Me.iiULExtrasFeriado.Size = New System.Drawing.Size(59, 22)
        Me.iiULExtrasFeriado.TabIndex = 23
        'txtCodigoExtrasFeriado
        Me.txtCodigoExtrasFeriado.Border.Class = "TextBoxBorder"
        Me.txtCodigoExtrasFeriado.Location = New System.Drawing.Point(244, 183)
        Me.txtCodigoExtrasFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoExtrasFeriado.Name = "txtCodigoExtrasFeriado"
        Me.txtCodigoExtrasFeriado.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoExtrasFeriado.TabIndex = 22
        'txtEtiquetaExtrasFeriado
        Me.txtEtiquetaExtrasFeriado.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaExtrasFeriado.Location = New System.Drawing.Point(55, 183)
        Me.txtEtiquetaExtrasFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaExtrasFeriado.Name = "txtEtiquetaExtrasFeriado"
        Me.txtEtiquetaExtrasFeriado.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaExtrasFeriado.TabIndex = 21
        'txtExpoPremio
        Me.txtExpoPremio.Border.Class = "TextBoxBorder"
        Me.txtExpoPremio.Location = New System.Drawing.Point(1021, 247)
        Me.txtExpoPremio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoPremio.Name = "txtExpoPremio"
        Me.txtExpoPremio.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoPremio.TabIndex = 120
        'txtExpoDFeriado
        Me.txtExpoDFeriado.Border.Class = "TextBoxBorder"
        Me.txtExpoDFeriado.Location = New System.Drawing.Point(1021, 215)
        Me.txtExpoDFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoDFeriado.Name = "txtExpoDFeriado"
        Me.txtExpoDFeriado.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoDFeriado.TabIndex = 115
        'txtEXpoDTrabajados
        Me.txtEXpoDTrabajados.Border.Class = "TextBoxBorder"
        Me.txtEXpoDTrabajados.Location = New System.Drawing.Point(1021, 183)
        Me.txtEXpoDTrabajados.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEXpoDTrabajados.Name = "txtEXpoDTrabajados"
        Me.txtEXpoDTrabajados.Size = New System.Drawing.Size(110, 22)
        Me.txtEXpoDTrabajados.TabIndex = 110
        'txtExpoVAnticipada
        Me.txtExpoVAnticipada.Border.Class = "TextBoxBorder"
        Me.txtExpoVAnticipada.Location = New System.Drawing.Point(1021, 151)
        Me.txtExpoVAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoVAnticipada.Name = "txtExpoVAnticipada"
        Me.txtExpoVAnticipada.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoVAnticipada.TabIndex = 105
        'txtExpoVTarde
        Me.txtExpoVTarde.Border.Class = "TextBoxBorder"
        Me.txtExpoVTarde.Location = New System.Drawing.Point(1021, 121)
        Me.txtExpoVTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoVTarde.Name = "txtExpoVTarde"
        Me.txtExpoVTarde.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoVTarde.TabIndex = 100
        'txtExpoDAusencia
        Me.txtExpoDAusencia.Border.Class = "TextBoxBorder"
        Me.txtExpoDAusencia.Location = New System.Drawing.Point(1021, 87)
        Me.txtExpoDAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoDAusencia.Name = "txtExpoDAusencia"
        Me.txtExpoDAusencia.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoDAusencia.TabIndex = 95
        'txtExpoReales
        Me.txtExpoReales.Border.Class = "TextBoxBorder"
        Me.txtExpoReales.Location = New System.Drawing.Point(1021, 55)
        Me.txtExpoReales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoReales.Name = "txtExpoReales"
        Me.txtExpoReales.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoReales.TabIndex = 90
        'LabelX6
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX6.Location = New System.Drawing.Point(1021, 34)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(78, 18)
        Me.LabelX6.TabIndex = 166
        Me.LabelX6.Text = "Exportacion"
        'lblIDPremio
        Me.lblIDPremio.AutoSize = True
        Me.lblIDPremio.Location = New System.Drawing.Point(587, 254)
        Me.lblIDPremio.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDPremio.Name = "lblIDPremio"
        Me.lblIDPremio.Size = New System.Drawing.Size(29, 17)
        Me.lblIDPremio.TabIndex = 130
        Me.lblIDPremio.Text = "lblID"
        'iiTOLPremio
        Me.iiTOLPremio.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLPremio.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLPremio.Enabled = False
        Me.iiTOLPremio.Location = New System.Drawing.Point(955, 247)
        Me.iiTOLPremio.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLPremio.Name = "iiTOLPremio"
        Me.iiTOLPremio.ShowUpDown = True
        Me.iiTOLPremio.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLPremio.TabIndex = 119
        'iiULPremio
        Me.iiULPremio.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULPremio.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULPremio.Enabled = False
        Me.iiULPremio.Location = New System.Drawing.Point(891, 249)
        Me.iiULPremio.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULPremio.Name = "iiULPremio"
        Me.iiULPremio.ShowUpDown = True
        Me.iiULPremio.Size = New System.Drawing.Size(59, 22)
        Me.iiULPremio.TabIndex = 118
        'txtCodigoPremio
        Me.txtCodigoPremio.Border.Class = "TextBoxBorder"
        Me.txtCodigoPremio.Location = New System.Drawing.Point(812, 247)
        Me.txtCodigoPremio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoPremio.Name = "txtCodigoPremio"
        Me.txtCodigoPremio.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoPremio.TabIndex = 117
        'txtEtiquetaPremio
        Me.txtEtiquetaPremio.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaPremio.Location = New System.Drawing.Point(623, 247)
        Me.txtEtiquetaPremio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaPremio.Name = "txtEtiquetaPremio"
        Me.txtEtiquetaPremio.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaPremio.TabIndex = 116
        'lblIDDFeriado
        Me.lblIDDFeriado.AutoSize = True
        Me.lblIDDFeriado.Location = New System.Drawing.Point(587, 222)
        Me.lblIDDFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDDFeriado.Name = "lblIDDFeriado"
        Me.lblIDDFeriado.Size = New System.Drawing.Size(29, 17)
        Me.lblIDDFeriado.TabIndex = 125
        Me.lblIDDFeriado.Text = "lblID"
        'iiTOLDFeriado
        Me.iiTOLDFeriado.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLDFeriado.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLDFeriado.Enabled = False
        Me.iiTOLDFeriado.Location = New System.Drawing.Point(955, 215)
        Me.iiTOLDFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLDFeriado.Name = "iiTOLDFeriado"
        Me.iiTOLDFeriado.ShowUpDown = True
        Me.iiTOLDFeriado.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLDFeriado.TabIndex = 114
        'iiULDFeriado
        Me.iiULDFeriado.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULDFeriado.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULDFeriado.Enabled = False
        Me.iiULDFeriado.Location = New System.Drawing.Point(891, 217)
        Me.iiULDFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULDFeriado.Name = "iiULDFeriado"
        Me.iiULDFeriado.ShowUpDown = True
        Me.iiULDFeriado.Size = New System.Drawing.Size(59, 22)
        Me.iiULDFeriado.TabIndex = 113
        'txtCodigoDFeriado
        Me.txtCodigoDFeriado.Border.Class = "TextBoxBorder"
        Me.txtCodigoDFeriado.Location = New System.Drawing.Point(812, 215)
        Me.txtCodigoDFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoDFeriado.Name = "txtCodigoDFeriado"
        Me.txtCodigoDFeriado.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoDFeriado.TabIndex = 112
        'txtEtiquetaDFeriado
        Me.txtEtiquetaDFeriado.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaDFeriado.Location = New System.Drawing.Point(623, 215)
        Me.txtEtiquetaDFeriado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaDFeriado.Name = "txtEtiquetaDFeriado"
        Me.txtEtiquetaDFeriado.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaDFeriado.TabIndex = 111
        'lblIDDTrabajados
        Me.lblIDDTrabajados.AutoSize = True
        Me.lblIDDTrabajados.Location = New System.Drawing.Point(587, 190)
        Me.lblIDDTrabajados.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDDTrabajados.Name = "lblIDDTrabajados"
        Me.lblIDDTrabajados.Size = New System.Drawing.Size(29, 17)
        Me.lblIDDTrabajados.TabIndex = 120
        Me.lblIDDTrabajados.Text = "lblID"
        'iiTOLDTrabajados
        Me.iiTOLDTrabajados.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLDTrabajados.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLDTrabajados.Enabled = False
        Me.iiTOLDTrabajados.Location = New System.Drawing.Point(955, 183)
        Me.iiTOLDTrabajados.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLDTrabajados.Name = "iiTOLDTrabajados"
        Me.iiTOLDTrabajados.ShowUpDown = True
        Me.iiTOLDTrabajados.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLDTrabajados.TabIndex = 109
        'iiULDTrabajados
        Me.iiULDTrabajados.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULDTrabajados.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULDTrabajados.Enabled = False
        Me.iiULDTrabajados.Location = New System.Drawing.Point(891, 185)
        Me.iiULDTrabajados.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULDTrabajados.Name = "iiULDTrabajados"
        Me.iiULDTrabajados.ShowUpDown = True
        Me.iiULDTrabajados.Size = New System.Drawing.Size(59, 22)
        Me.iiULDTrabajados.TabIndex = 108
        'txtCodigoDTrabajados
        Me.txtCodigoDTrabajados.Border.Class = "TextBoxBorder"
        Me.txtCodigoDTrabajados.Location = New System.Drawing.Point(812, 183)
        Me.txtCodigoDTrabajados.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoDTrabajados.Name = "txtCodigoDTrabajados"
        Me.txtCodigoDTrabajados.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoDTrabajados.TabIndex = 107
        'txtEtiquetaDTrabajados
        Me.txtEtiquetaDTrabajados.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaDTrabajados.Location = New System.Drawing.Point(623, 183)
        Me.txtEtiquetaDTrabajados.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaDTrabajados.Name = "txtEtiquetaDTrabajados"
        Me.txtEtiquetaDTrabajados.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaDTrabajados.TabIndex = 106
        'lblIDVAnticipada
        Me.lblIDVAnticipada.AutoSize = True
        Me.lblIDVAnticipada.Location = New System.Drawing.Point(587, 158)
        Me.lblIDVAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDVAnticipada.Name = "lblIDVAnticipada"
        Me.lblIDVAnticipada.Size = New System.Drawing.Size(29, 17)
        Me.lblIDVAnticipada.TabIndex = 115
        Me.lblIDVAnticipada.Text = "lblID"
        'iiTOLVAnticipada
        Me.iiTOLVAnticipada.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLVAnticipada.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLVAnticipada.Enabled = False
        Me.iiTOLVAnticipada.Location = New System.Drawing.Point(955, 151)
        Me.iiTOLVAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLVAnticipada.Name = "iiTOLVAnticipada"
        Me.iiTOLVAnticipada.ShowUpDown = True
        Me.iiTOLVAnticipada.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLVAnticipada.TabIndex = 104
        'iiULVAnticipada
        Me.iiULVAnticipada.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULVAnticipada.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULVAnticipada.Enabled = False
        Me.iiULVAnticipada.Location = New System.Drawing.Point(891, 153)
        Me.iiULVAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULVAnticipada.Name = "iiULVAnticipada"
        Me.iiULVAnticipada.ShowUpDown = True
        Me.iiULVAnticipada.Size = New System.Drawing.Size(59, 22)
        Me.iiULVAnticipada.TabIndex = 103
        'txtCodigoVAnticipada
        Me.txtCodigoVAnticipada.Border.Class = "TextBoxBorder"
        Me.txtCodigoVAnticipada.Location = New System.Drawing.Point(812, 151)
        Me.txtCodigoVAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoVAnticipada.Name = "txtCodigoVAnticipada"
        Me.txtCodigoVAnticipada.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoVAnticipada.TabIndex = 102
        'txtEtiquetaVAnticipada
        Me.txtEtiquetaVAnticipada.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaVAnticipada.Location = New System.Drawing.Point(623, 151)
        Me.txtEtiquetaVAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaVAnticipada.Name = "txtEtiquetaVAnticipada"
        Me.txtEtiquetaVAnticipada.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaVAnticipada.TabIndex = 101
        'lblIDVTarde
        Me.lblIDVTarde.AutoSize = True
        Me.lblIDVTarde.Location = New System.Drawing.Point(587, 126)
        Me.lblIDVTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDVTarde.Name = "lblIDVTarde"
        Me.lblIDVTarde.Size = New System.Drawing.Size(29, 17)
        Me.lblIDVTarde.TabIndex = 110
        Me.lblIDVTarde.Text = "lblID"
        'iiTOLVTarde
        Me.iiTOLVTarde.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLVTarde.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLVTarde.Enabled = False
        Me.iiTOLVTarde.Location = New System.Drawing.Point(955, 119)
        Me.iiTOLVTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLVTarde.Name = "iiTOLVTarde"
        Me.iiTOLVTarde.ShowUpDown = True
        Me.iiTOLVTarde.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLVTarde.TabIndex = 99
        'iiULVTarde
        Me.iiULVTarde.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULVTarde.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULVTarde.Enabled = False
        Me.iiULVTarde.Location = New System.Drawing.Point(891, 121)
        Me.iiULVTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULVTarde.Name = "iiULVTarde"
        Me.iiULVTarde.ShowUpDown = True
        Me.iiULVTarde.Size = New System.Drawing.Size(59, 22)
        Me.iiULVTarde.TabIndex = 98
        'txtCodigoVTarde
        Me.txtCodigoVTarde.Border.Class = "TextBoxBorder"
        Me.txtCodigoVTarde.Location = New System.Drawing.Point(812, 119)
        Me.txtCodigoVTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoVTarde.Name = "txtCodigoVTarde"
        Me.txtCodigoVTarde.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoVTarde.TabIndex = 97
        'txtEtiquetaVTarde
        Me.txtEtiquetaVTarde.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaVTarde.Location = New System.Drawing.Point(623, 119)
        Me.txtEtiquetaVTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaVTarde.Name = "txtEtiquetaVTarde"
        Me.txtEtiquetaVTarde.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaVTarde.TabIndex = 96
        'lblIDDAusencia
        Me.lblIDDAusencia.AutoSize = True
        Me.lblIDDAusencia.Location = New System.Drawing.Point(587, 94)
        Me.lblIDDAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDDAusencia.Name = "lblIDDAusencia"
        Me.lblIDDAusencia.Size = New System.Drawing.Size(29, 17)
        Me.lblIDDAusencia.TabIndex = 105
        Me.lblIDDAusencia.Text = "lblID"
        'iiTOLDAusencia
        Me.iiTOLDAusencia.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLDAusencia.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLDAusencia.Enabled = False
        Me.iiTOLDAusencia.Location = New System.Drawing.Point(955, 87)
        Me.iiTOLDAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLDAusencia.Name = "iiTOLDAusencia"
        Me.iiTOLDAusencia.ShowUpDown = True
        Me.iiTOLDAusencia.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLDAusencia.TabIndex = 94
        'iiULDAusencia
        Me.iiULDAusencia.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULDAusencia.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULDAusencia.Enabled = False
        Me.iiULDAusencia.Location = New System.Drawing.Point(891, 89)
        Me.iiULDAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULDAusencia.Name = "iiULDAusencia"
        Me.iiULDAusencia.ShowUpDown = True
        Me.iiULDAusencia.Size = New System.Drawing.Size(59, 22)
        Me.iiULDAusencia.TabIndex = 93
        'txtCodigoDAusencia
        Me.txtCodigoDAusencia.Border.Class = "TextBoxBorder"
        Me.txtCodigoDAusencia.Location = New System.Drawing.Point(812, 87)
        Me.txtCodigoDAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoDAusencia.Name = "txtCodigoDAusencia"
        Me.txtCodigoDAusencia.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoDAusencia.TabIndex = 92
        'txtEtiquetaDAusencia
        Me.txtEtiquetaDAusencia.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaDAusencia.Location = New System.Drawing.Point(623, 87)
        Me.txtEtiquetaDAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaDAusencia.Name = "txtEtiquetaDAusencia"
        Me.txtEtiquetaDAusencia.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaDAusencia.TabIndex = 91
        'lblIDReales
        Me.lblIDReales.AutoSize = True
        Me.lblIDReales.Location = New System.Drawing.Point(587, 62)
        Me.lblIDReales.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDReales.Name = "lblIDReales"
        Me.lblIDReales.Size = New System.Drawing.Size(29, 17)
        Me.lblIDReales.TabIndex = 100
        Me.lblIDReales.Text = "lblID"
        'LabelX21
        Me.LabelX21.AutoSize = True
        Me.LabelX21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX21.Location = New System.Drawing.Point(587, 34)
        Me.LabelX21.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(17, 18)
        Me.LabelX21.TabIndex = 99
        Me.LabelX21.Text = "ID"
        'iiTOLReales
        Me.iiTOLReales.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLReales.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLReales.Enabled = False
        Me.iiTOLReales.Location = New System.Drawing.Point(955, 55)
        Me.iiTOLReales.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLReales.Name = "iiTOLReales"
        Me.iiTOLReales.ShowUpDown = True
        Me.iiTOLReales.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLReales.TabIndex = 79
        'iiULReales
        Me.iiULReales.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULReales.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULReales.Enabled = False
        Me.iiULReales.Location = New System.Drawing.Point(891, 57)
        Me.iiULReales.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULReales.Name = "iiULReales"
        Me.iiULReales.ShowUpDown = True
        Me.iiULReales.Size = New System.Drawing.Size(59, 22)
        Me.iiULReales.TabIndex = 78
        'txtCodigoReales
        Me.txtCodigoReales.Border.Class = "TextBoxBorder"
        Me.txtCodigoReales.Location = New System.Drawing.Point(812, 55)
        Me.txtCodigoReales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoReales.Name = "txtCodigoReales"
        Me.txtCodigoReales.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoReales.TabIndex = 77
        'txtEtiquetaReales
        Me.txtEtiquetaReales.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaReales.Location = New System.Drawing.Point(623, 55)
        Me.txtEtiquetaReales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaReales.Name = "txtEtiquetaReales"
        Me.txtEtiquetaReales.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaReales.TabIndex = 76
        'LabelX22
        Me.LabelX22.AutoSize = True
        Me.LabelX22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX22.Location = New System.Drawing.Point(967, 34)
        Me.LabelX22.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(30, 18)
        Me.LabelX22.TabIndex = 94
        Me.LabelX22.Text = "TOL"
        'LabelX23
        Me.LabelX23.AutoSize = True
        Me.LabelX23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX23.Location = New System.Drawing.Point(905, 34)
        Me.LabelX23.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(21, 18)
        Me.LabelX23.TabIndex = 93
        Me.LabelX23.Text = "UL"
        'LabelX24
        Me.LabelX24.AutoSize = True
        Me.LabelX24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX24.Location = New System.Drawing.Point(812, 34)
        Me.LabelX24.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(69, 18)
        Me.LabelX24.TabIndex = 92
        Me.LabelX24.Text = "Codigo (6)"
        'LabelX25
        Me.LabelX25.AutoSize = True
        Me.LabelX25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX25.Location = New System.Drawing.Point(623, 34)
        Me.LabelX25.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(84, 18)
        Me.LabelX25.TabIndex = 91
        Me.LabelX25.Text = "Etiqueta (20)"
        'txtExpoPosibles
        Me.txtExpoPosibles.Border.Class = "TextBoxBorder"
        Me.txtExpoPosibles.Location = New System.Drawing.Point(453, 503)
        Me.txtExpoPosibles.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoPosibles.Name = "txtExpoPosibles"
        Me.txtExpoPosibles.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoPosibles.TabIndex = 75
        'txtExpoAusencia
        Me.txtExpoAusencia.Border.Class = "TextBoxBorder"
        Me.txtExpoAusencia.Location = New System.Drawing.Point(453, 471)
        Me.txtExpoAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoAusencia.Name = "txtExpoAusencia"
        Me.txtExpoAusencia.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoAusencia.TabIndex = 70
        'txtExpoAnticipada
        Me.txtExpoAnticipada.Border.Class = "TextBoxBorder"
        Me.txtExpoAnticipada.Location = New System.Drawing.Point(453, 439)
        Me.txtExpoAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoAnticipada.Name = "txtExpoAnticipada"
        Me.txtExpoAnticipada.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoAnticipada.TabIndex = 65
        'txtExpoTarde
        Me.txtExpoTarde.Border.Class = "TextBoxBorder"
        Me.txtExpoTarde.Location = New System.Drawing.Point(453, 407)
        Me.txtExpoTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoTarde.Name = "txtExpoTarde"
        Me.txtExpoTarde.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoTarde.TabIndex = 60
        'txtExpoPausaExceso
        Me.txtExpoPausaExceso.Border.Class = "TextBoxBorder"
        Me.txtExpoPausaExceso.Location = New System.Drawing.Point(453, 375)
        Me.txtExpoPausaExceso.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoPausaExceso.Name = "txtExpoPausaExceso"
        Me.txtExpoPausaExceso.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoPausaExceso.TabIndex = 55
        'txtExpoPausa
        Me.txtExpoPausa.Border.Class = "TextBoxBorder"
        Me.txtExpoPausa.Location = New System.Drawing.Point(453, 343)
        Me.txtExpoPausa.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoPausa.Name = "txtExpoPausa"
        Me.txtExpoPausa.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoPausa.TabIndex = 50
        'txtExpoNocExtrasId5
        Me.txtExpoNocExtrasId5.Border.Class = "TextBoxBorder"
        Me.txtExpoNocExtrasId5.Location = New System.Drawing.Point(453, 313)
        Me.txtExpoNocExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoNocExtrasId5.Name = "txtExpoNocExtrasId5"
        Me.txtExpoNocExtrasId5.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoNocExtrasId5.TabIndex = 45
        'txtExpoNocExtrasId4
        Me.txtExpoNocExtrasId4.Border.Class = "TextBoxBorder"
        Me.txtExpoNocExtrasId4.Location = New System.Drawing.Point(453, 279)
        Me.txtExpoNocExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoNocExtrasId4.Name = "txtExpoNocExtrasId4"
        Me.txtExpoNocExtrasId4.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoNocExtrasId4.TabIndex = 40
        'txtExpoNocExtrasId3
        Me.txtExpoNocExtrasId3.Border.Class = "TextBoxBorder"
        Me.txtExpoNocExtrasId3.Location = New System.Drawing.Point(453, 247)
        Me.txtExpoNocExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoNocExtrasId3.Name = "txtExpoNocExtrasId3"
        Me.txtExpoNocExtrasId3.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoNocExtrasId3.TabIndex = 35
        'txtExpoNocNormales
        Me.txtExpoNocNormales.Border.Class = "TextBoxBorder"
        Me.txtExpoNocNormales.Location = New System.Drawing.Point(453, 215)
        Me.txtExpoNocNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoNocNormales.Name = "txtExpoNocNormales"
        Me.txtExpoNocNormales.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoNocNormales.TabIndex = 30
        'txtExpoExtrasId5
        Me.txtExpoExtrasId5.Border.Class = "TextBoxBorder"
        Me.txtExpoExtrasId5.Location = New System.Drawing.Point(453, 151)
        Me.txtExpoExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoExtrasId5.Name = "txtExpoExtrasId5"
        Me.txtExpoExtrasId5.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoExtrasId5.TabIndex = 20
        'txtExpoExtrasId4
        Me.txtExpoExtrasId4.Border.Class = "TextBoxBorder"
        Me.txtExpoExtrasId4.Location = New System.Drawing.Point(453, 121)
        Me.txtExpoExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoExtrasId4.Name = "txtExpoExtrasId4"
        Me.txtExpoExtrasId4.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoExtrasId4.TabIndex = 15
        'txtExpoExtrasId3
        Me.txtExpoExtrasId3.Border.Class = "TextBoxBorder"
        Me.txtExpoExtrasId3.Location = New System.Drawing.Point(453, 87)
        Me.txtExpoExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoExtrasId3.Name = "txtExpoExtrasId3"
        Me.txtExpoExtrasId3.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoExtrasId3.TabIndex = 10
        'txtExpoNormales
        Me.txtExpoNormales.Border.Class = "TextBoxBorder"
        Me.txtExpoNormales.Location = New System.Drawing.Point(453, 55)
        Me.txtExpoNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpoNormales.Name = "txtExpoNormales"
        Me.txtExpoNormales.Size = New System.Drawing.Size(110, 22)
        Me.txtExpoNormales.TabIndex = 5
        'LabelX5
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX5.Location = New System.Drawing.Point(453, 34)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(78, 18)
        Me.LabelX5.TabIndex = 76
        Me.LabelX5.Text = "Exportacion"
        'lblIDPosibles
        Me.lblIDPosibles.AutoSize = True
        Me.lblIDPosibles.Location = New System.Drawing.Point(19, 510)
        Me.lblIDPosibles.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDPosibles.Name = "lblIDPosibles"
        Me.lblIDPosibles.Size = New System.Drawing.Size(29, 17)
        Me.lblIDPosibles.TabIndex = 75
        Me.lblIDPosibles.Text = "lblID"
        'iiTOLPosibles
        Me.iiTOLPosibles.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLPosibles.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLPosibles.Enabled = False
        Me.iiTOLPosibles.Location = New System.Drawing.Point(387, 503)
        Me.iiTOLPosibles.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLPosibles.Name = "iiTOLPosibles"
        Me.iiTOLPosibles.ShowUpDown = True
        Me.iiTOLPosibles.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLPosibles.TabIndex = 74
        'iiULPosibles
        Me.iiULPosibles.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULPosibles.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULPosibles.Enabled = False
        Me.iiULPosibles.Location = New System.Drawing.Point(323, 505)
        Me.iiULPosibles.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULPosibles.Name = "iiULPosibles"
        Me.iiULPosibles.ShowUpDown = True
        Me.iiULPosibles.Size = New System.Drawing.Size(59, 22)
        Me.iiULPosibles.TabIndex = 73
        'txtCodigoPosibles
        Me.txtCodigoPosibles.Border.Class = "TextBoxBorder"
        Me.txtCodigoPosibles.Location = New System.Drawing.Point(244, 503)
        Me.txtCodigoPosibles.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoPosibles.Name = "txtCodigoPosibles"
        Me.txtCodigoPosibles.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoPosibles.TabIndex = 72
        'txtEtiquetaPosibles
        Me.txtEtiquetaPosibles.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaPosibles.Location = New System.Drawing.Point(55, 503)
        Me.txtEtiquetaPosibles.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaPosibles.Name = "txtEtiquetaPosibles"
        Me.txtEtiquetaPosibles.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaPosibles.TabIndex = 71
        'lblIDAusencia
        Me.lblIDAusencia.AutoSize = True
        Me.lblIDAusencia.Location = New System.Drawing.Point(19, 478)
        Me.lblIDAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDAusencia.Name = "lblIDAusencia"
        Me.lblIDAusencia.Size = New System.Drawing.Size(29, 17)
        Me.lblIDAusencia.TabIndex = 70
        Me.lblIDAusencia.Text = "lblID"
        'iiTOLAusencia
        Me.iiTOLAusencia.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLAusencia.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLAusencia.Enabled = False
        Me.iiTOLAusencia.Location = New System.Drawing.Point(387, 471)
        Me.iiTOLAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLAusencia.Name = "iiTOLAusencia"
        Me.iiTOLAusencia.ShowUpDown = True
        Me.iiTOLAusencia.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLAusencia.TabIndex = 69
        'iiULAusencia
        Me.iiULAusencia.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULAusencia.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULAusencia.Enabled = False
        Me.iiULAusencia.Location = New System.Drawing.Point(323, 473)
        Me.iiULAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULAusencia.Name = "iiULAusencia"
        Me.iiULAusencia.ShowUpDown = True
        Me.iiULAusencia.Size = New System.Drawing.Size(59, 22)
        Me.iiULAusencia.TabIndex = 68
        'txtCodigoAusencia
        Me.txtCodigoAusencia.Border.Class = "TextBoxBorder"
        Me.txtCodigoAusencia.Location = New System.Drawing.Point(244, 471)
        Me.txtCodigoAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoAusencia.Name = "txtCodigoAusencia"
        Me.txtCodigoAusencia.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoAusencia.TabIndex = 67
        'txtEtiquetaAusencia
        Me.txtEtiquetaAusencia.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaAusencia.Location = New System.Drawing.Point(55, 471)
        Me.txtEtiquetaAusencia.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaAusencia.Name = "txtEtiquetaAusencia"
        Me.txtEtiquetaAusencia.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaAusencia.TabIndex = 66
        'lblIDAnticipada
        Me.lblIDAnticipada.AutoSize = True
        Me.lblIDAnticipada.Location = New System.Drawing.Point(19, 446)
        Me.lblIDAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDAnticipada.Name = "lblIDAnticipada"
        Me.lblIDAnticipada.Size = New System.Drawing.Size(29, 17)
        Me.lblIDAnticipada.TabIndex = 65
        Me.lblIDAnticipada.Text = "lblID"
        'iiTOLAnticipada
        Me.iiTOLAnticipada.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLAnticipada.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLAnticipada.Location = New System.Drawing.Point(387, 439)
        Me.iiTOLAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLAnticipada.Name = "iiTOLAnticipada"
        Me.iiTOLAnticipada.ShowUpDown = True
        Me.iiTOLAnticipada.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLAnticipada.TabIndex = 64
        'iiULAnticipada
        Me.iiULAnticipada.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULAnticipada.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULAnticipada.Location = New System.Drawing.Point(323, 441)
        Me.iiULAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULAnticipada.Name = "iiULAnticipada"
        Me.iiULAnticipada.ShowUpDown = True
        Me.iiULAnticipada.Size = New System.Drawing.Size(59, 22)
        Me.iiULAnticipada.TabIndex = 63
        'txtCodigoAnticipada
        Me.txtCodigoAnticipada.Border.Class = "TextBoxBorder"
        Me.txtCodigoAnticipada.Location = New System.Drawing.Point(244, 439)
        Me.txtCodigoAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoAnticipada.Name = "txtCodigoAnticipada"
        Me.txtCodigoAnticipada.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoAnticipada.TabIndex = 62
        'txtEtiquetaAnticipada
        Me.txtEtiquetaAnticipada.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaAnticipada.Location = New System.Drawing.Point(55, 439)
        Me.txtEtiquetaAnticipada.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaAnticipada.Name = "txtEtiquetaAnticipada"
        Me.txtEtiquetaAnticipada.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaAnticipada.TabIndex = 61
        'lblIDTarde
        Me.lblIDTarde.AutoSize = True
        Me.lblIDTarde.Location = New System.Drawing.Point(19, 414)
        Me.lblIDTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDTarde.Name = "lblIDTarde"
        Me.lblIDTarde.Size = New System.Drawing.Size(29, 17)
        Me.lblIDTarde.TabIndex = 60
        Me.lblIDTarde.Text = "lblID"
        'iiTOLTarde
        Me.iiTOLTarde.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLTarde.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLTarde.Location = New System.Drawing.Point(387, 407)
        Me.iiTOLTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLTarde.Name = "iiTOLTarde"
        Me.iiTOLTarde.ShowUpDown = True
        Me.iiTOLTarde.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLTarde.TabIndex = 59
        'iiULTarde
        Me.iiULTarde.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULTarde.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULTarde.Location = New System.Drawing.Point(323, 409)
        Me.iiULTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULTarde.Name = "iiULTarde"
        Me.iiULTarde.ShowUpDown = True
        Me.iiULTarde.Size = New System.Drawing.Size(59, 22)
        Me.iiULTarde.TabIndex = 58
        'txtCodigoTarde
        Me.txtCodigoTarde.Border.Class = "TextBoxBorder"
        Me.txtCodigoTarde.Location = New System.Drawing.Point(244, 407)
        Me.txtCodigoTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoTarde.Name = "txtCodigoTarde"
        Me.txtCodigoTarde.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoTarde.TabIndex = 57
        'txtEtiquetaTarde
        Me.txtEtiquetaTarde.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaTarde.Location = New System.Drawing.Point(55, 407)
        Me.txtEtiquetaTarde.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaTarde.Name = "txtEtiquetaTarde"
        Me.txtEtiquetaTarde.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaTarde.TabIndex = 56
        'lblIDPausaExceso
        Me.lblIDPausaExceso.AutoSize = True
        Me.lblIDPausaExceso.Location = New System.Drawing.Point(19, 382)
        Me.lblIDPausaExceso.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDPausaExceso.Name = "lblIDPausaExceso"
        Me.lblIDPausaExceso.Size = New System.Drawing.Size(29, 17)
        Me.lblIDPausaExceso.TabIndex = 55
        Me.lblIDPausaExceso.Text = "lblID"
        'iiTOLPausaExceso
        Me.iiTOLPausaExceso.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLPausaExceso.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLPausaExceso.Enabled = False
        Me.iiTOLPausaExceso.Location = New System.Drawing.Point(387, 375)
        Me.iiTOLPausaExceso.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLPausaExceso.Name = "iiTOLPausaExceso"
        Me.iiTOLPausaExceso.ShowUpDown = True
        Me.iiTOLPausaExceso.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLPausaExceso.TabIndex = 54
        'iiULPausaExceso
        Me.iiULPausaExceso.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULPausaExceso.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULPausaExceso.Enabled = False
        Me.iiULPausaExceso.Location = New System.Drawing.Point(323, 377)
        Me.iiULPausaExceso.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULPausaExceso.Name = "iiULPausaExceso"
        Me.iiULPausaExceso.ShowUpDown = True
        Me.iiULPausaExceso.Size = New System.Drawing.Size(59, 22)
        Me.iiULPausaExceso.TabIndex = 53
        'txtCodigoPausaExceso
        Me.txtCodigoPausaExceso.Border.Class = "TextBoxBorder"
        Me.txtCodigoPausaExceso.Location = New System.Drawing.Point(244, 375)
        Me.txtCodigoPausaExceso.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoPausaExceso.Name = "txtCodigoPausaExceso"
        Me.txtCodigoPausaExceso.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoPausaExceso.TabIndex = 52
        'txtEtiquetaPausaExceso
        Me.txtEtiquetaPausaExceso.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaPausaExceso.Location = New System.Drawing.Point(55, 375)
        Me.txtEtiquetaPausaExceso.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaPausaExceso.Name = "txtEtiquetaPausaExceso"
        Me.txtEtiquetaPausaExceso.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaPausaExceso.TabIndex = 51
        'lblIDPausa
        Me.lblIDPausa.AutoSize = True
        Me.lblIDPausa.Location = New System.Drawing.Point(19, 350)
        Me.lblIDPausa.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDPausa.Name = "lblIDPausa"
        Me.lblIDPausa.Size = New System.Drawing.Size(29, 17)
        Me.lblIDPausa.TabIndex = 50
        Me.lblIDPausa.Text = "lblID"
        'iiTOLPausa
        Me.iiTOLPausa.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLPausa.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLPausa.Enabled = False
        Me.iiTOLPausa.Location = New System.Drawing.Point(387, 343)
        Me.iiTOLPausa.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLPausa.Name = "iiTOLPausa"
        Me.iiTOLPausa.ShowUpDown = True
        Me.iiTOLPausa.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLPausa.TabIndex = 49
        'iiULPausa
        Me.iiULPausa.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULPausa.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULPausa.Enabled = False
        Me.iiULPausa.Location = New System.Drawing.Point(323, 345)
        Me.iiULPausa.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULPausa.Name = "iiULPausa"
        Me.iiULPausa.ShowUpDown = True
        Me.iiULPausa.Size = New System.Drawing.Size(59, 22)
        Me.iiULPausa.TabIndex = 48
        'txtCodigoPausa
        Me.txtCodigoPausa.Border.Class = "TextBoxBorder"
        Me.txtCodigoPausa.Location = New System.Drawing.Point(244, 343)
        Me.txtCodigoPausa.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoPausa.Name = "txtCodigoPausa"
        Me.txtCodigoPausa.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoPausa.TabIndex = 47
        'txtEtiquetaPausa
        Me.txtEtiquetaPausa.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaPausa.Location = New System.Drawing.Point(55, 343)
        Me.txtEtiquetaPausa.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaPausa.Name = "txtEtiquetaPausa"
        Me.txtEtiquetaPausa.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaPausa.TabIndex = 46
        'lblIDNocExtrasId5
        Me.lblIDNocExtrasId5.AutoSize = True
        Me.lblIDNocExtrasId5.Location = New System.Drawing.Point(19, 318)
        Me.lblIDNocExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDNocExtrasId5.Name = "lblIDNocExtrasId5"
        Me.lblIDNocExtrasId5.Size = New System.Drawing.Size(29, 17)
        Me.lblIDNocExtrasId5.TabIndex = 45
        Me.lblIDNocExtrasId5.Text = "lblID"
        'iiTOLNocExtrasId5
        Me.iiTOLNocExtrasId5.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLNocExtrasId5.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLNocExtrasId5.Location = New System.Drawing.Point(387, 311)
        Me.iiTOLNocExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLNocExtrasId5.Name = "iiTOLNocExtrasId5"
        Me.iiTOLNocExtrasId5.ShowUpDown = True
        Me.iiTOLNocExtrasId5.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLNocExtrasId5.TabIndex = 44
        'iiULNocExtrasId5
        Me.iiULNocExtrasId5.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULNocExtrasId5.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULNocExtrasId5.Location = New System.Drawing.Point(323, 313)
        Me.iiULNocExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULNocExtrasId5.Name = "iiULNocExtrasId5"
        Me.iiULNocExtrasId5.ShowUpDown = True
        Me.iiULNocExtrasId5.Size = New System.Drawing.Size(59, 22)
        Me.iiULNocExtrasId5.TabIndex = 43
        'txtCodigoNocExtrasId5
        Me.txtCodigoNocExtrasId5.Border.Class = "TextBoxBorder"
        Me.txtCodigoNocExtrasId5.Location = New System.Drawing.Point(244, 311)
        Me.txtCodigoNocExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoNocExtrasId5.Name = "txtCodigoNocExtrasId5"
        Me.txtCodigoNocExtrasId5.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoNocExtrasId5.TabIndex = 42
        'txtEtiquetaNocExtrasId5
        Me.txtEtiquetaNocExtrasId5.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaNocExtrasId5.Location = New System.Drawing.Point(55, 311)
        Me.txtEtiquetaNocExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaNocExtrasId5.Name = "txtEtiquetaNocExtrasId5"
        Me.txtEtiquetaNocExtrasId5.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaNocExtrasId5.TabIndex = 41
        'lblIDNocExtrasId4
        Me.lblIDNocExtrasId4.AutoSize = True
        Me.lblIDNocExtrasId4.Location = New System.Drawing.Point(19, 286)
        Me.lblIDNocExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDNocExtrasId4.Name = "lblIDNocExtrasId4"
        Me.lblIDNocExtrasId4.Size = New System.Drawing.Size(29, 17)
        Me.lblIDNocExtrasId4.TabIndex = 40
        Me.lblIDNocExtrasId4.Text = "lblID"
        'iiTOLNocExtrasId4
        Me.iiTOLNocExtrasId4.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLNocExtrasId4.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLNocExtrasId4.Location = New System.Drawing.Point(387, 279)
        Me.iiTOLNocExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLNocExtrasId4.Name = "iiTOLNocExtrasId4"
        Me.iiTOLNocExtrasId4.ShowUpDown = True
        Me.iiTOLNocExtrasId4.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLNocExtrasId4.TabIndex = 39
        'iiULNocExtrasId4
        Me.iiULNocExtrasId4.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULNocExtrasId4.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULNocExtrasId4.Location = New System.Drawing.Point(323, 281)
        Me.iiULNocExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULNocExtrasId4.Name = "iiULNocExtrasId4"
        Me.iiULNocExtrasId4.ShowUpDown = True
        Me.iiULNocExtrasId4.Size = New System.Drawing.Size(59, 22)
        Me.iiULNocExtrasId4.TabIndex = 38
        'txtCodigoNocExtrasId4
        Me.txtCodigoNocExtrasId4.Border.Class = "TextBoxBorder"
        Me.txtCodigoNocExtrasId4.Location = New System.Drawing.Point(244, 279)
        Me.txtCodigoNocExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoNocExtrasId4.Name = "txtCodigoNocExtrasId4"
        Me.txtCodigoNocExtrasId4.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoNocExtrasId4.TabIndex = 37
        'txtEtiquetaNocExtrasId4
        Me.txtEtiquetaNocExtrasId4.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaNocExtrasId4.Location = New System.Drawing.Point(55, 279)
        Me.txtEtiquetaNocExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaNocExtrasId4.Name = "txtEtiquetaNocExtrasId4"
        Me.txtEtiquetaNocExtrasId4.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaNocExtrasId4.TabIndex = 36
        'lblIDNocExtrasId3
        Me.lblIDNocExtrasId3.AutoSize = True
        Me.lblIDNocExtrasId3.Location = New System.Drawing.Point(19, 254)
        Me.lblIDNocExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDNocExtrasId3.Name = "lblIDNocExtrasId3"
        Me.lblIDNocExtrasId3.Size = New System.Drawing.Size(29, 17)
        Me.lblIDNocExtrasId3.TabIndex = 35
        Me.lblIDNocExtrasId3.Text = "lblID"
        'iiTOLNocExtrasId3
        Me.iiTOLNocExtrasId3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLNocExtrasId3.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLNocExtrasId3.Location = New System.Drawing.Point(387, 247)
        Me.iiTOLNocExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLNocExtrasId3.Name = "iiTOLNocExtrasId3"
        Me.iiTOLNocExtrasId3.ShowUpDown = True
        Me.iiTOLNocExtrasId3.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLNocExtrasId3.TabIndex = 34
        'iiULNocExtrasId3
        Me.iiULNocExtrasId3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULNocExtrasId3.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULNocExtrasId3.Location = New System.Drawing.Point(323, 249)
        Me.iiULNocExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULNocExtrasId3.Name = "iiULNocExtrasId3"
        Me.iiULNocExtrasId3.ShowUpDown = True
        Me.iiULNocExtrasId3.Size = New System.Drawing.Size(59, 22)
        Me.iiULNocExtrasId3.TabIndex = 33
        'txtCodigoNocExtrasId3
        Me.txtCodigoNocExtrasId3.Border.Class = "TextBoxBorder"
        Me.txtCodigoNocExtrasId3.Location = New System.Drawing.Point(244, 247)
        Me.txtCodigoNocExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoNocExtrasId3.Name = "txtCodigoNocExtrasId3"
        Me.txtCodigoNocExtrasId3.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoNocExtrasId3.TabIndex = 32
        'txtEtiquetaNocExtrasId3
        Me.txtEtiquetaNocExtrasId3.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaNocExtrasId3.Location = New System.Drawing.Point(55, 247)
        Me.txtEtiquetaNocExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaNocExtrasId3.Name = "txtEtiquetaNocExtrasId3"
        Me.txtEtiquetaNocExtrasId3.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaNocExtrasId3.TabIndex = 31
        'lblIDNocNormales
        Me.lblIDNocNormales.AutoSize = True
        Me.lblIDNocNormales.Location = New System.Drawing.Point(19, 222)
        Me.lblIDNocNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDNocNormales.Name = "lblIDNocNormales"
        Me.lblIDNocNormales.Size = New System.Drawing.Size(29, 17)
        Me.lblIDNocNormales.TabIndex = 30
        Me.lblIDNocNormales.Text = "lblID"
        'iiTOLNocNormales
        Me.iiTOLNocNormales.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLNocNormales.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLNocNormales.Location = New System.Drawing.Point(387, 215)
        Me.iiTOLNocNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLNocNormales.Name = "iiTOLNocNormales"
        Me.iiTOLNocNormales.ShowUpDown = True
        Me.iiTOLNocNormales.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLNocNormales.TabIndex = 29
        'iiULNocNormales
        Me.iiULNocNormales.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULNocNormales.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULNocNormales.Location = New System.Drawing.Point(323, 217)
        Me.iiULNocNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULNocNormales.Name = "iiULNocNormales"
        Me.iiULNocNormales.ShowUpDown = True
        Me.iiULNocNormales.Size = New System.Drawing.Size(59, 22)
        Me.iiULNocNormales.TabIndex = 28
        'txtCodigoNocNormales
        Me.txtCodigoNocNormales.Border.Class = "TextBoxBorder"
        Me.txtCodigoNocNormales.Location = New System.Drawing.Point(244, 215)
        Me.txtCodigoNocNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoNocNormales.Name = "txtCodigoNocNormales"
        Me.txtCodigoNocNormales.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoNocNormales.TabIndex = 27
        'txtEtiquetaNocNormales
        Me.txtEtiquetaNocNormales.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaNocNormales.Location = New System.Drawing.Point(55, 215)
        Me.txtEtiquetaNocNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaNocNormales.Name = "txtEtiquetaNocNormales"
        Me.txtEtiquetaNocNormales.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaNocNormales.TabIndex = 26
        'lblIDExtrasId5
        Me.lblIDExtrasId5.AutoSize = True
        Me.lblIDExtrasId5.Location = New System.Drawing.Point(19, 158)
        Me.lblIDExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDExtrasId5.Name = "lblIDExtrasId5"
        Me.lblIDExtrasId5.Size = New System.Drawing.Size(29, 17)
        Me.lblIDExtrasId5.TabIndex = 25
        Me.lblIDExtrasId5.Text = "lblID"
        'iiTOLExtrasId5
        Me.iiTOLExtrasId5.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLExtrasId5.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLExtrasId5.Location = New System.Drawing.Point(387, 151)
        Me.iiTOLExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLExtrasId5.Name = "iiTOLExtrasId5"
        Me.iiTOLExtrasId5.ShowUpDown = True
        Me.iiTOLExtrasId5.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLExtrasId5.TabIndex = 19
        'iiULExtrasId5
        Me.iiULExtrasId5.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULExtrasId5.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULExtrasId5.Location = New System.Drawing.Point(323, 153)
        Me.iiULExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULExtrasId5.Name = "iiULExtrasId5"
        Me.iiULExtrasId5.ShowUpDown = True
        Me.iiULExtrasId5.Size = New System.Drawing.Size(59, 22)
        Me.iiULExtrasId5.TabIndex = 18
        'txtCodigoExtrasId5
        Me.txtCodigoExtrasId5.Border.Class = "TextBoxBorder"
        Me.txtCodigoExtrasId5.Location = New System.Drawing.Point(244, 151)
        Me.txtCodigoExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoExtrasId5.Name = "txtCodigoExtrasId5"
        Me.txtCodigoExtrasId5.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoExtrasId5.TabIndex = 17
        'txtEtiquetaExtrasId5
        Me.txtEtiquetaExtrasId5.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaExtrasId5.Location = New System.Drawing.Point(55, 151)
        Me.txtEtiquetaExtrasId5.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaExtrasId5.Name = "txtEtiquetaExtrasId5"
        Me.txtEtiquetaExtrasId5.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaExtrasId5.TabIndex = 16
        'lblIDExtrasId4
        Me.lblIDExtrasId4.AutoSize = True
        Me.lblIDExtrasId4.Location = New System.Drawing.Point(19, 126)
        Me.lblIDExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDExtrasId4.Name = "lblIDExtrasId4"
        Me.lblIDExtrasId4.Size = New System.Drawing.Size(29, 17)
        Me.lblIDExtrasId4.TabIndex = 20
        Me.lblIDExtrasId4.Text = "lblID"
        'iiTOLExtrasId4
        Me.iiTOLExtrasId4.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLExtrasId4.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLExtrasId4.Location = New System.Drawing.Point(387, 119)
        Me.iiTOLExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLExtrasId4.Name = "iiTOLExtrasId4"
        Me.iiTOLExtrasId4.ShowUpDown = True
        Me.iiTOLExtrasId4.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLExtrasId4.TabIndex = 14
        'iiULExtrasId4
        Me.iiULExtrasId4.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULExtrasId4.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULExtrasId4.Location = New System.Drawing.Point(323, 121)
        Me.iiULExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULExtrasId4.Name = "iiULExtrasId4"
        Me.iiULExtrasId4.ShowUpDown = True
        Me.iiULExtrasId4.Size = New System.Drawing.Size(59, 22)
        Me.iiULExtrasId4.TabIndex = 13
        'txtCodigoExtrasId4
        Me.txtCodigoExtrasId4.Border.Class = "TextBoxBorder"
        Me.txtCodigoExtrasId4.Location = New System.Drawing.Point(244, 119)
        Me.txtCodigoExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoExtrasId4.Name = "txtCodigoExtrasId4"
        Me.txtCodigoExtrasId4.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoExtrasId4.TabIndex = 12
        'txtEtiquetaExtrasId4
        Me.txtEtiquetaExtrasId4.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaExtrasId4.Location = New System.Drawing.Point(55, 119)
        Me.txtEtiquetaExtrasId4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaExtrasId4.Name = "txtEtiquetaExtrasId4"
        Me.txtEtiquetaExtrasId4.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaExtrasId4.TabIndex = 11
        'lblIDExtrasId3
        Me.lblIDExtrasId3.AutoSize = True
        Me.lblIDExtrasId3.Location = New System.Drawing.Point(19, 94)
        Me.lblIDExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDExtrasId3.Name = "lblIDExtrasId3"
        Me.lblIDExtrasId3.Size = New System.Drawing.Size(29, 17)
        Me.lblIDExtrasId3.TabIndex = 15
        Me.lblIDExtrasId3.Text = "lblID"
        'iiTOLExtrasId3
        Me.iiTOLExtrasId3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLExtrasId3.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLExtrasId3.Location = New System.Drawing.Point(387, 87)
        Me.iiTOLExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLExtrasId3.Name = "iiTOLExtrasId3"
        Me.iiTOLExtrasId3.ShowUpDown = True
        Me.iiTOLExtrasId3.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLExtrasId3.TabIndex = 9
        'iiULExtrasId3
        Me.iiULExtrasId3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULExtrasId3.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULExtrasId3.Location = New System.Drawing.Point(323, 89)
        Me.iiULExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULExtrasId3.Name = "iiULExtrasId3"
        Me.iiULExtrasId3.ShowUpDown = True
        Me.iiULExtrasId3.Size = New System.Drawing.Size(59, 22)
        Me.iiULExtrasId3.TabIndex = 8
        'txtCodigoExtrasId3
        Me.txtCodigoExtrasId3.Border.Class = "TextBoxBorder"
        Me.txtCodigoExtrasId3.Location = New System.Drawing.Point(244, 87)
        Me.txtCodigoExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoExtrasId3.Name = "txtCodigoExtrasId3"
        Me.txtCodigoExtrasId3.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoExtrasId3.TabIndex = 7
        'txtEtiquetaExtrasId3
        Me.txtEtiquetaExtrasId3.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaExtrasId3.Location = New System.Drawing.Point(55, 87)
        Me.txtEtiquetaExtrasId3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaExtrasId3.Name = "txtEtiquetaExtrasId3"
        Me.txtEtiquetaExtrasId3.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaExtrasId3.TabIndex = 6
        'lblIDNormales
        Me.lblIDNormales.AutoSize = True
        Me.lblIDNormales.Location = New System.Drawing.Point(19, 62)
        Me.lblIDNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.lblIDNormales.Name = "lblIDNormales"
        Me.lblIDNormales.Size = New System.Drawing.Size(29, 17)
        Me.lblIDNormales.TabIndex = 10
        Me.lblIDNormales.Text = "lblID"
        'lblX
        Me.lblX.AutoSize = True
        Me.lblX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.Location = New System.Drawing.Point(19, 34)
        Me.lblX.Margin = New System.Windows.Forms.Padding(4)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(17, 18)
        Me.lblX.TabIndex = 9
        Me.lblX.Text = "ID"
        'iiTOLNormales
        Me.iiTOLNormales.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLNormales.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLNormales.Location = New System.Drawing.Point(387, 55)
        Me.iiTOLNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.iiTOLNormales.Name = "iiTOLNormales"
        Me.iiTOLNormales.ShowUpDown = True
        Me.iiTOLNormales.Size = New System.Drawing.Size(59, 22)
        Me.iiTOLNormales.TabIndex = 4
        'iiULNormales
        Me.iiULNormales.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULNormales.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULNormales.Location = New System.Drawing.Point(323, 57)
        Me.iiULNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.iiULNormales.Name = "iiULNormales"
        Me.iiULNormales.ShowUpDown = True
        Me.iiULNormales.Size = New System.Drawing.Size(59, 22)
        Me.iiULNormales.TabIndex = 3
        'txtCodigoNormales
        Me.txtCodigoNormales.Border.Class = "TextBoxBorder"
        Me.txtCodigoNormales.Location = New System.Drawing.Point(244, 55)
        Me.txtCodigoNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoNormales.Name = "txtCodigoNormales"
        Me.txtCodigoNormales.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigoNormales.TabIndex = 2
        'txtEtiquetaNormales
        Me.txtEtiquetaNormales.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaNormales.Location = New System.Drawing.Point(55, 55)
        Me.txtEtiquetaNormales.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEtiquetaNormales.Name = "txtEtiquetaNormales"
        Me.txtEtiquetaNormales.Size = New System.Drawing.Size(181, 22)
        Me.txtEtiquetaNormales.TabIndex = 1
        'LabelX4
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX4.Location = New System.Drawing.Point(399, 34)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(30, 18)
        Me.LabelX4.TabIndex = 4
        Me.LabelX4.Text = "TOL"
        'LabelX3
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX3.Location = New System.Drawing.Point(337, 34)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(21, 18)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = "UL"
        'LabelX2
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(244, 34)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(69, 18)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Codigo (6)"
        'LabelX1
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(55, 34)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(84, 18)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Etiqueta (20)"
        'ToolStrip2
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1161, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        'ToolStripLabel1
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(164, 22)
        Me.ToolStripLabel1.Text = "Datos de los conceptos"
        'formConceptos
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1295, 598)
        Me.Controls.Add(Me.panelDatos)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "formConceptos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edicion de Conceptos"
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.panelDatos.ResumeLayout(False)
        Me.panelDatos.PerformLayout()
        CType(Me.iiTolHsNocturnas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULHsNocturnas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLNocExtFeriado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULNocExtFeriado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLExtrasFeriado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULExtrasFeriado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLPremio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULPremio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLDFeriado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULDFeriado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLDTrabajados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULDTrabajados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLVAnticipada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULVAnticipada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLVTarde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULVTarde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLDAusencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULDAusencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLReales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULReales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLPosibles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULPosibles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLAusencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULAusencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLAnticipada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULAnticipada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLTarde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULTarde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLPausaExceso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULPausaExceso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLPausa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULPausa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLNocExtrasId5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULNocExtrasId5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLNocExtrasId4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULNocExtrasId4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLNocExtrasId3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULNocExtrasId3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLNocNormales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULNocNormales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLExtrasId5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULExtrasId5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLExtrasId4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULExtrasId4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLExtrasId3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULExtrasId3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLNormales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULNormales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
