Partial Class fr_Principal
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fr_Principal))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tmr_TimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.pic_ImagenAgente = New System.Windows.Forms.PictureBox
        Me.Consola = New DevComponents.DotNetBar.Controls.DataGridViewX
        Me.pnl_PanelLateral = New DevComponents.DotNetBar.PanelEx
        Me.ExplorerBar1 = New DevComponents.DotNetBar.ExplorerBar
        Me.ebGrupoOpcom = New DevComponents.DotNetBar.ExplorerBarGroupItem
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.cbChekines = New DevComponents.DotNetBar.ComboBoxItem
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem
        Me.btnINI = New DevComponents.DotNetBar.ButtonItem
        Me.btnBorrar = New DevComponents.DotNetBar.ButtonItem
        Me.btnRESET = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem
        Me.LabelItem6 = New DevComponents.DotNetBar.LabelItem
        Me.txtTarjeta = New DevComponents.DotNetBar.TextBoxItem
        Me.btnAltaTarjeta = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.xpl_Agente = New DevComponents.DotNetBar.ExpandablePanel
        Me.lnk_Ocultar = New System.Windows.Forms.LinkLabel
        Me.lnk_Salir = New System.Windows.Forms.LinkLabel
        Me.lnk_Config = New System.Windows.Forms.LinkLabel
        Me.lnk_IniDet = New System.Windows.Forms.LinkLabel
        Me.xpl_Informacion = New DevComponents.DotNetBar.ExpandablePanel
        Me.img_Estado = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_InfoEstado = New System.Windows.Forms.Label
        Me.txt_InfoBD = New System.Windows.Forms.Label
        Me.nfy_Agente = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.mnu_Agente = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_Iniciar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Detener = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Mostrar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_Salir = New System.Windows.Forms.ToolStripMenuItem
        Me.iml_Estado = New System.Windows.Forms.ImageList(Me.components)
        Me.dlg_AbrirBD = New System.Windows.Forms.OpenFileDialog
        Me.iml_NfyIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.icn_AgIniciado = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.icn_AgDetenido = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmr_Pausa = New System.Windows.Forms.Timer(Me.components)
        CType(Me.pic_ImagenAgente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Consola, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_PanelLateral.SuspendLayout()
        CType(Me.ExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xpl_Agente.SuspendLayout()
        Me.xpl_Informacion.SuspendLayout()
        CType(Me.img_Estado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnu_Agente.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmr_TimeOut
        '
        Me.tmr_TimeOut.Interval = 1000
        '
        'pic_ImagenAgente
        '
        Me.pic_ImagenAgente.Image = CType(resources.GetObject("pic_ImagenAgente.Image"), System.Drawing.Image)
        Me.pic_ImagenAgente.Location = New System.Drawing.Point(-1, 1)
        Me.pic_ImagenAgente.Name = "pic_ImagenAgente"
        Me.pic_ImagenAgente.Size = New System.Drawing.Size(989, 88)
        Me.pic_ImagenAgente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_ImagenAgente.TabIndex = 27
        Me.pic_ImagenAgente.TabStop = False
        '
        'Consola
        '
        Me.Consola.AllowUserToAddRows = False
        Me.Consola.AllowUserToDeleteRows = False
        Me.Consola.AllowUserToOrderColumns = True
        Me.Consola.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Consola.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.Consola.BackgroundColor = System.Drawing.Color.White
        Me.Consola.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Consola.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.Consola.ColumnHeadersHeight = 25
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Consola.DefaultCellStyle = DataGridViewCellStyle7
        Me.Consola.EnableHeadersVisualStyles = False
        Me.Consola.GridColor = System.Drawing.Color.White
        Me.Consola.HighlightSelectedColumnHeaders = False
        Me.Consola.Location = New System.Drawing.Point(176, 92)
        Me.Consola.MultiSelect = False
        Me.Consola.Name = "Consola"
        Me.Consola.ReadOnly = True
        Me.Consola.RowHeadersVisible = False
        Me.Consola.RowHeadersWidth = 60
        Me.Consola.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Consola.ShowEditingIcon = False
        Me.Consola.Size = New System.Drawing.Size(812, 342)
        Me.Consola.TabIndex = 29
        '
        'pnl_PanelLateral
        '
        Me.pnl_PanelLateral.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_PanelLateral.Controls.Add(Me.ExplorerBar1)
        Me.pnl_PanelLateral.Controls.Add(Me.xpl_Agente)
        Me.pnl_PanelLateral.Location = New System.Drawing.Point(2, 92)
        Me.pnl_PanelLateral.Name = "pnl_PanelLateral"
        Me.pnl_PanelLateral.Padding = New System.Windows.Forms.Padding(5)
        Me.pnl_PanelLateral.Size = New System.Drawing.Size(171, 415)
        Me.pnl_PanelLateral.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_PanelLateral.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.pnl_PanelLateral.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.pnl_PanelLateral.Style.Border = DevComponents.DotNetBar.eBorderType.Etched
        Me.pnl_PanelLateral.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.pnl_PanelLateral.Style.BorderSide = CType(0, DevComponents.DotNetBar.eBorderSide)
        Me.pnl_PanelLateral.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.pnl_PanelLateral.Style.GradientAngle = 90
        Me.pnl_PanelLateral.TabIndex = 32
        '
        'ExplorerBar1
        '
        Me.ExplorerBar1.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.ExplorerBar1.BackColor = System.Drawing.SystemColors.Control
        Me.ExplorerBar1.BackStyle.BackColor2SchemePart = CType(56, DevComponents.DotNetBar.eColorSchemePart)
        Me.ExplorerBar1.BackStyle.BackColorGradientAngle = 90
        Me.ExplorerBar1.BackStyle.BackColorSchemePart = CType(55, DevComponents.DotNetBar.eColorSchemePart)
        Me.ExplorerBar1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExplorerBar1.GroupImages = Nothing
        Me.ExplorerBar1.Groups.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ebGrupoOpcom})
        Me.ExplorerBar1.Images = Nothing
        Me.ExplorerBar1.Location = New System.Drawing.Point(5, 145)
        Me.ExplorerBar1.Margin = New System.Windows.Forms.Padding(2)
        Me.ExplorerBar1.Name = "ExplorerBar1"
        Me.ExplorerBar1.Size = New System.Drawing.Size(160, 260)
        Me.ExplorerBar1.StockStyle = CType(98, DevComponents.DotNetBar.eExplorerBarStockStyle)
        Me.ExplorerBar1.TabIndex = 38
        Me.ExplorerBar1.Text = "ExplorerBar1"
        Me.ExplorerBar1.ThemeAware = True
        '
        'ebGrupoOpcom
        '
        Me.ebGrupoOpcom.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoOpcom.BackStyle.BorderBottom = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ebGrupoOpcom.BackStyle.BorderBottomWidth = 1
        Me.ebGrupoOpcom.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebGrupoOpcom.BackStyle.BorderLeft = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ebGrupoOpcom.BackStyle.BorderLeftWidth = 1
        Me.ebGrupoOpcom.BackStyle.BorderRight = CType(1, DevComponents.DotNetBar.eStyleBorderType)
        Me.ebGrupoOpcom.BackStyle.BorderRightWidth = 1
        Me.ebGrupoOpcom.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebGrupoOpcom.Name = "ebGrupoOpcom"
        Me.ebGrupoOpcom.StockStyle = CType(98, DevComponents.DotNetBar.eExplorerBarStockStyle)
        Me.ebGrupoOpcom.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2, Me.LabelItem1, Me.cbChekines, Me.LabelItem3, Me.btnINI, Me.btnBorrar, Me.btnRESET, Me.LabelItem4, Me.LabelItem6, Me.txtTarjeta, Me.btnAltaTarjeta, Me.ButtonItem1})
        Me.ebGrupoOpcom.Text = "Opcom"
        Me.ebGrupoOpcom.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoOpcom.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoOpcom.TitleHotStyle.CornerDiameter = 3
        Me.ebGrupoOpcom.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoOpcom.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoOpcom.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ebGrupoOpcom.TitleStyle.BackColor = System.Drawing.Color.White
        Me.ebGrupoOpcom.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ebGrupoOpcom.TitleStyle.CornerDiameter = 3
        Me.ebGrupoOpcom.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoOpcom.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoOpcom.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.ThemeAware = True
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "Elija una central"
        Me.LabelItem1.ThemeAware = True
        '
        'cbChekines
        '
        Me.cbChekines.DropDownHeight = 106
        Me.cbChekines.ItemHeight = 17
        Me.cbChekines.Name = "cbChekines"
        Me.cbChekines.ThemeAware = True
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.ThemeAware = True
        '
        'btnINI
        '
        Me.btnINI.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnINI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnINI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.btnINI.HotFontUnderline = True
        Me.btnINI.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnINI.HotTrackingStyle = CType(2, DevComponents.DotNetBar.eHotTrackingStyle)
        Me.btnINI.Name = "btnINI"
        Me.btnINI.Text = "Inicializar"
        '
        'btnBorrar
        '
        Me.btnBorrar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnBorrar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBorrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.btnBorrar.HotFontUnderline = True
        Me.btnBorrar.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnBorrar.HotTrackingStyle = CType(2, DevComponents.DotNetBar.eHotTrackingStyle)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Text = "Borrar registraciones"
        '
        'btnRESET
        '
        Me.btnRESET.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnRESET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRESET.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.btnRESET.HotFontUnderline = True
        Me.btnRESET.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRESET.HotTrackingStyle = CType(2, DevComponents.DotNetBar.eHotTrackingStyle)
        Me.btnRESET.Name = "btnRESET"
        Me.btnRESET.Text = "Reset"
        '
        'LabelItem4
        '
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.ThemeAware = True
        '
        'LabelItem6
        '
        Me.LabelItem6.Name = "LabelItem6"
        Me.LabelItem6.Text = "Numero tarjeta"
        Me.LabelItem6.ThemeAware = True
        '
        'txtTarjeta
        '
        Me.txtTarjeta.Caption = "TextBoxItem1"
        Me.txtTarjeta.Name = "txtTarjeta"
        Me.txtTarjeta.ThemeAware = True
        Me.txtTarjeta.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'btnAltaTarjeta
        '
        Me.btnAltaTarjeta.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAltaTarjeta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAltaTarjeta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.btnAltaTarjeta.HotFontUnderline = True
        Me.btnAltaTarjeta.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAltaTarjeta.HotTrackingStyle = CType(2, DevComponents.DotNetBar.eHotTrackingStyle)
        Me.btnAltaTarjeta.Name = "btnAltaTarjeta"
        Me.btnAltaTarjeta.Text = "Alta tarjeta"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonItem1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.ButtonItem1.HotFontUnderline = True
        Me.ButtonItem1.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonItem1.HotTrackingStyle = CType(2, DevComponents.DotNetBar.eHotTrackingStyle)
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "Baja tarjeta"
        '
        'xpl_Agente
        '
        Me.xpl_Agente.CanvasColor = System.Drawing.SystemColors.Control
        Me.xpl_Agente.ColorSchemeStyle = CType(4, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xpl_Agente.Controls.Add(Me.lnk_Ocultar)
        Me.xpl_Agente.Controls.Add(Me.lnk_Salir)
        Me.xpl_Agente.Controls.Add(Me.lnk_Config)
        Me.xpl_Agente.Controls.Add(Me.lnk_IniDet)
        Me.xpl_Agente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.xpl_Agente.Dock = System.Windows.Forms.DockStyle.Top
        Me.xpl_Agente.ExpandOnTitleClick = True
        Me.xpl_Agente.Location = New System.Drawing.Point(5, 5)
        Me.xpl_Agente.Margin = New System.Windows.Forms.Padding(0, 100, 0, 100)
        Me.xpl_Agente.Name = "xpl_Agente"
        Me.xpl_Agente.Size = New System.Drawing.Size(161, 130)
        Me.xpl_Agente.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xpl_Agente.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.xpl_Agente.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.xpl_Agente.Style.BackgroundImageAlpha = CType(0, Byte)
        Me.xpl_Agente.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.xpl_Agente.Style.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Custom
        Me.xpl_Agente.Style.BorderSide = CType(0, DevComponents.DotNetBar.eBorderSide)
        Me.xpl_Agente.Style.BorderWidth = 0
        Me.xpl_Agente.Style.CornerDiameter = 4
        Me.xpl_Agente.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xpl_Agente.Style.ForeColor.ColorSchemePart = CType(40, DevComponents.DotNetBar.eColorSchemePart)
        Me.xpl_Agente.Style.GradientAngle = 90
        Me.xpl_Agente.TabIndex = 36
        Me.xpl_Agente.TitleHeight = 22
        Me.xpl_Agente.TitleStyle.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.xpl_Agente.TitleStyle.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.xpl_Agente.TitleStyle.Border = CType(7, DevComponents.DotNetBar.eBorderType)
        Me.xpl_Agente.TitleStyle.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.xpl_Agente.TitleStyle.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Custom
        Me.xpl_Agente.TitleStyle.BorderSide = CType(0, DevComponents.DotNetBar.eBorderSide)
        Me.xpl_Agente.TitleStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xpl_Agente.TitleStyle.ForeColor.Color = System.Drawing.Color.White
        Me.xpl_Agente.TitleStyle.MarginLeft = 5
        Me.xpl_Agente.TitleText = "Agente"
        '
        'lnk_Ocultar
        '
        Me.lnk_Ocultar.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnk_Ocultar.AutoSize = True
        Me.lnk_Ocultar.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnk_Ocultar.ForeColor = System.Drawing.Color.Silver
        Me.lnk_Ocultar.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnk_Ocultar.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnk_Ocultar.Location = New System.Drawing.Point(3, 48)
        Me.lnk_Ocultar.Name = "lnk_Ocultar"
        Me.lnk_Ocultar.Size = New System.Drawing.Size(41, 13)
        Me.lnk_Ocultar.TabIndex = 4
        Me.lnk_Ocultar.TabStop = True
        Me.lnk_Ocultar.Text = "Ocultar"
        Me.lnk_Ocultar.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        'lnk_Salir
        '
        Me.lnk_Salir.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnk_Salir.AutoSize = True
        Me.lnk_Salir.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnk_Salir.ForeColor = System.Drawing.Color.Silver
        Me.lnk_Salir.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnk_Salir.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnk_Salir.Location = New System.Drawing.Point(3, 102)
        Me.lnk_Salir.Name = "lnk_Salir"
        Me.lnk_Salir.Size = New System.Drawing.Size(27, 13)
        Me.lnk_Salir.TabIndex = 3
        Me.lnk_Salir.TabStop = True
        Me.lnk_Salir.Text = "Salir"
        Me.lnk_Salir.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        'lnk_Config
        '
        Me.lnk_Config.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnk_Config.AutoSize = True
        Me.lnk_Config.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnk_Config.ForeColor = System.Drawing.Color.Silver
        Me.lnk_Config.LinkArea = New System.Windows.Forms.LinkArea(0, 10)
        Me.lnk_Config.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnk_Config.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnk_Config.Location = New System.Drawing.Point(3, 70)
        Me.lnk_Config.Name = "lnk_Config"
        Me.lnk_Config.Size = New System.Drawing.Size(55, 13)
        Me.lnk_Config.TabIndex = 2
        Me.lnk_Config.TabStop = True
        Me.lnk_Config.Text = "Configurar"
        Me.lnk_Config.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        'lnk_IniDet
        '
        Me.lnk_IniDet.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnk_IniDet.AutoSize = True
        Me.lnk_IniDet.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnk_IniDet.ForeColor = System.Drawing.Color.Silver
        Me.lnk_IniDet.LinkArea = New System.Windows.Forms.LinkArea(0, 7)
        Me.lnk_IniDet.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnk_IniDet.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lnk_IniDet.Location = New System.Drawing.Point(3, 28)
        Me.lnk_IniDet.Name = "lnk_IniDet"
        Me.lnk_IniDet.Size = New System.Drawing.Size(35, 13)
        Me.lnk_IniDet.TabIndex = 1
        Me.lnk_IniDet.TabStop = True
        Me.lnk_IniDet.Text = "Iniciar"
        Me.lnk_IniDet.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        'xpl_Informacion
        '
        Me.xpl_Informacion.CanvasColor = System.Drawing.SystemColors.Control
        Me.xpl_Informacion.ColorSchemeStyle = CType(4, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xpl_Informacion.Controls.Add(Me.img_Estado)
        Me.xpl_Informacion.Controls.Add(Me.Label1)
        Me.xpl_Informacion.Controls.Add(Me.txt_InfoEstado)
        Me.xpl_Informacion.Controls.Add(Me.txt_InfoBD)
        Me.xpl_Informacion.ExpandButtonVisible = False
        Me.xpl_Informacion.Location = New System.Drawing.Point(176, 435)
        Me.xpl_Informacion.Name = "xpl_Informacion"
        Me.xpl_Informacion.Size = New System.Drawing.Size(812, 72)
        Me.xpl_Informacion.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xpl_Informacion.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.xpl_Informacion.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.xpl_Informacion.Style.BorderColor.ColorSchemePart = CType(8, DevComponents.DotNetBar.eColorSchemePart)
        Me.xpl_Informacion.Style.ForeColor.ColorSchemePart = CType(40, DevComponents.DotNetBar.eColorSchemePart)
        Me.xpl_Informacion.Style.GradientAngle = 90
        Me.xpl_Informacion.TabIndex = 33
        Me.xpl_Informacion.TitleStyle.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(185, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.xpl_Informacion.TitleStyle.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(185, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.xpl_Informacion.TitleStyle.Border = CType(7, DevComponents.DotNetBar.eBorderType)
        Me.xpl_Informacion.TitleStyle.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.xpl_Informacion.TitleStyle.CornerDiameter = 1
        Me.xpl_Informacion.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xpl_Informacion.TitleStyle.ForeColor.Color = System.Drawing.Color.Black
        Me.xpl_Informacion.TitleStyle.GradientAngle = 90
        Me.xpl_Informacion.TitleText = "   Información"
        '
        'img_Estado
        '
        Me.img_Estado.Location = New System.Drawing.Point(770, 28)
        Me.img_Estado.Name = "img_Estado"
        Me.img_Estado.Size = New System.Drawing.Size(33, 39)
        Me.img_Estado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_Estado.TabIndex = 4
        Me.img_Estado.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(664, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Estado:"
        '
        'txt_InfoEstado
        '
        Me.txt_InfoEstado.AutoSize = True
        Me.txt_InfoEstado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.txt_InfoEstado.Location = New System.Drawing.Point(706, 44)
        Me.txt_InfoEstado.Name = "txt_InfoEstado"
        Me.txt_InfoEstado.Size = New System.Drawing.Size(10, 13)
        Me.txt_InfoEstado.TabIndex = 2
        Me.txt_InfoEstado.Text = "-"
        '
        'txt_InfoBD
        '
        Me.txt_InfoBD.AutoEllipsis = True
        Me.txt_InfoBD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.txt_InfoBD.Location = New System.Drawing.Point(3, 44)
        Me.txt_InfoBD.Name = "txt_InfoBD"
        Me.txt_InfoBD.Size = New System.Drawing.Size(597, 18)
        Me.txt_InfoBD.TabIndex = 1
        Me.txt_InfoBD.Text = "Base de datos:"
        '
        'nfy_Agente
        '
        Me.nfy_Agente.ContextMenuStrip = Me.mnu_Agente
        Me.nfy_Agente.Icon = CType(resources.GetObject("nfy_Agente.Icon"), System.Drawing.Icon)
        Me.nfy_Agente.Text = "Agente de Chekin XXI"
        '
        'mnu_Agente
        '
        Me.mnu_Agente.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnu_Agente.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Iniciar, Me.mnu_Detener, Me.mnu_Mostrar, Me.ToolStripSeparator1, Me.mnu_Salir})
        Me.mnu_Agente.Name = "mnu_Agente"
        Me.mnu_Agente.Size = New System.Drawing.Size(120, 114)
        '
        'mnu_Iniciar
        '
        Me.mnu_Iniciar.Image = CType(resources.GetObject("mnu_Iniciar.Image"), System.Drawing.Image)
        Me.mnu_Iniciar.Name = "mnu_Iniciar"
        Me.mnu_Iniciar.Size = New System.Drawing.Size(119, 26)
        Me.mnu_Iniciar.Text = "Iniciar"
        '
        'mnu_Detener
        '
        Me.mnu_Detener.Image = CType(resources.GetObject("mnu_Detener.Image"), System.Drawing.Image)
        Me.mnu_Detener.Name = "mnu_Detener"
        Me.mnu_Detener.Size = New System.Drawing.Size(119, 26)
        Me.mnu_Detener.Text = "Detener"
        '
        'mnu_Mostrar
        '
        Me.mnu_Mostrar.Image = CType(resources.GetObject("mnu_Mostrar.Image"), System.Drawing.Image)
        Me.mnu_Mostrar.Name = "mnu_Mostrar"
        Me.mnu_Mostrar.Size = New System.Drawing.Size(119, 26)
        Me.mnu_Mostrar.Text = "Mostrar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(116, 6)
        '
        'mnu_Salir
        '
        Me.mnu_Salir.Image = CType(resources.GetObject("mnu_Salir.Image"), System.Drawing.Image)
        Me.mnu_Salir.Name = "mnu_Salir"
        Me.mnu_Salir.Size = New System.Drawing.Size(119, 26)
        Me.mnu_Salir.Text = "Salir"
        '
        'iml_Estado
        '
        Me.iml_Estado.ImageStream = CType(resources.GetObject("iml_Estado.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Estado.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Estado.Images.SetKeyName(0, "Semaforo_Rojo.gif")
        Me.iml_Estado.Images.SetKeyName(1, "Semaforo_Amarillo.gif")
        Me.iml_Estado.Images.SetKeyName(2, "Semaforo_Verde.gif")
        '
        'dlg_AbrirBD
        '
        Me.dlg_AbrirBD.Filter = """Bases de Datos Access""|*.mdb"
        Me.dlg_AbrirBD.Title = "Abrir Base de Datos"
        '
        'iml_NfyIcon
        '
        Me.iml_NfyIcon.ImageStream = CType(resources.GetObject("iml_NfyIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_NfyIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_NfyIcon.Images.SetKeyName(0, "Agente_Iniciado.ico")
        Me.iml_NfyIcon.Images.SetKeyName(1, "Agente_Detenido.ico")
        '
        'icn_AgIniciado
        '
        Me.icn_AgIniciado.Icon = CType(resources.GetObject("icn_AgIniciado.Icon"), System.Drawing.Icon)
        '
        'icn_AgDetenido
        '
        Me.icn_AgDetenido.Icon = CType(resources.GetObject("icn_AgDetenido.Icon"), System.Drawing.Icon)
        '
        'tmr_Pausa
        '
        Me.tmr_Pausa.Interval = 1000
        '
        'fr_Principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(991, 509)
        Me.Controls.Add(Me.xpl_Informacion)
        Me.Controls.Add(Me.pnl_PanelLateral)
        Me.Controls.Add(Me.pic_ImagenAgente)
        Me.Controls.Add(Me.Consola)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "fr_Principal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Agente de Comunicaciones de Chekin XXI"
        CType(Me.pic_ImagenAgente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Consola, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_PanelLateral.ResumeLayout(False)
        CType(Me.ExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xpl_Agente.ResumeLayout(False)
        Me.xpl_Agente.PerformLayout()
        Me.xpl_Informacion.ResumeLayout(False)
        Me.xpl_Informacion.PerformLayout()
        CType(Me.img_Estado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnu_Agente.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
