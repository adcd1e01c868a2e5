<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormParametrosF22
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
        Me.panelConceptos = New System.Windows.Forms.Panel()
        Me.txtExpoExtrasFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIDExtrasFeriado = New DevComponents.DotNetBar.LabelX()
        Me.iiTOLExtrasFeriado = New DevComponents.Editors.IntegerInput()
        Me.iiULExtrasFeriado = New DevComponents.Editors.IntegerInput()
        Me.txtCodigoExtrasFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtEtiquetaExtrasFeriado = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoExtrasId4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoExtrasId3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtExpoNormales = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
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
        Me.cmdBuscar = New DevComponents.DotNetBar.ButtonX()
        Me.txtArchivoSSJJ = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.panelParametros = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsmBotones = New System.Windows.Forms.ToolStrip()
        Me.btnGrabar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.panelConceptos.SuspendLayout()
        CType(Me.iiTOLExtrasFeriado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULExtrasFeriado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLExtrasId4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULExtrasId4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLExtrasId3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULExtrasId3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiTOLNormales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiULNormales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.panelParametros.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tsmBotones.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelConceptos
        '
        Me.panelConceptos.Controls.Add(Me.txtExpoExtrasFeriado)
        Me.panelConceptos.Controls.Add(Me.lblIDExtrasFeriado)
        Me.panelConceptos.Controls.Add(Me.iiTOLExtrasFeriado)
        Me.panelConceptos.Controls.Add(Me.iiULExtrasFeriado)
        Me.panelConceptos.Controls.Add(Me.txtCodigoExtrasFeriado)
        Me.panelConceptos.Controls.Add(Me.txtEtiquetaExtrasFeriado)
        Me.panelConceptos.Controls.Add(Me.txtExpoExtrasId4)
        Me.panelConceptos.Controls.Add(Me.txtExpoExtrasId3)
        Me.panelConceptos.Controls.Add(Me.txtExpoNormales)
        Me.panelConceptos.Controls.Add(Me.LabelX5)
        Me.panelConceptos.Controls.Add(Me.lblIDExtrasId4)
        Me.panelConceptos.Controls.Add(Me.iiTOLExtrasId4)
        Me.panelConceptos.Controls.Add(Me.iiULExtrasId4)
        Me.panelConceptos.Controls.Add(Me.txtCodigoExtrasId4)
        Me.panelConceptos.Controls.Add(Me.txtEtiquetaExtrasId4)
        Me.panelConceptos.Controls.Add(Me.lblIDExtrasId3)
        Me.panelConceptos.Controls.Add(Me.iiTOLExtrasId3)
        Me.panelConceptos.Controls.Add(Me.iiULExtrasId3)
        Me.panelConceptos.Controls.Add(Me.txtCodigoExtrasId3)
        Me.panelConceptos.Controls.Add(Me.txtEtiquetaExtrasId3)
        Me.panelConceptos.Controls.Add(Me.lblIDNormales)
        Me.panelConceptos.Controls.Add(Me.lblX)
        Me.panelConceptos.Controls.Add(Me.iiTOLNormales)
        Me.panelConceptos.Controls.Add(Me.iiULNormales)
        Me.panelConceptos.Controls.Add(Me.txtCodigoNormales)
        Me.panelConceptos.Controls.Add(Me.txtEtiquetaNormales)
        Me.panelConceptos.Controls.Add(Me.LabelX4)
        Me.panelConceptos.Controls.Add(Me.LabelX3)
        Me.panelConceptos.Controls.Add(Me.LabelX2)
        Me.panelConceptos.Controls.Add(Me.LabelX1)
        Me.panelConceptos.Controls.Add(Me.ToolStrip2)
        Me.panelConceptos.Location = New System.Drawing.Point(75, 103)
        Me.panelConceptos.Name = "panelConceptos"
        Me.panelConceptos.Size = New System.Drawing.Size(422, 167)
        Me.panelConceptos.TabIndex = 3
        '
        'txtExpoExtrasFeriado
        '
        '
        '
        '
        Me.txtExpoExtrasFeriado.Border.Class = "TextBoxBorder"
        Me.txtExpoExtrasFeriado.Location = New System.Drawing.Point(340, 123)
        Me.txtExpoExtrasFeriado.Name = "txtExpoExtrasFeriado"
        Me.txtExpoExtrasFeriado.Size = New System.Drawing.Size(61, 20)
        Me.txtExpoExtrasFeriado.TabIndex = 25
        '
        'lblIDExtrasFeriado
        '
        Me.lblIDExtrasFeriado.AutoSize = True
        Me.lblIDExtrasFeriado.Location = New System.Drawing.Point(14, 128)
        Me.lblIDExtrasFeriado.Name = "lblIDExtrasFeriado"
        Me.lblIDExtrasFeriado.Size = New System.Drawing.Size(25, 15)
        Me.lblIDExtrasFeriado.TabIndex = 178
        Me.lblIDExtrasFeriado.Text = "lblID"
        '
        'iiTOLExtrasFeriado
        '
        '
        '
        '
        Me.iiTOLExtrasFeriado.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLExtrasFeriado.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLExtrasFeriado.Location = New System.Drawing.Point(290, 123)
        Me.iiTOLExtrasFeriado.Name = "iiTOLExtrasFeriado"
        Me.iiTOLExtrasFeriado.ShowUpDown = True
        Me.iiTOLExtrasFeriado.Size = New System.Drawing.Size(44, 20)
        Me.iiTOLExtrasFeriado.TabIndex = 24
        '
        'iiULExtrasFeriado
        '
        '
        '
        '
        Me.iiULExtrasFeriado.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULExtrasFeriado.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULExtrasFeriado.Location = New System.Drawing.Point(242, 124)
        Me.iiULExtrasFeriado.Name = "iiULExtrasFeriado"
        Me.iiULExtrasFeriado.ShowUpDown = True
        Me.iiULExtrasFeriado.Size = New System.Drawing.Size(44, 20)
        Me.iiULExtrasFeriado.TabIndex = 23
        '
        'txtCodigoExtrasFeriado
        '
        '
        '
        '
        Me.txtCodigoExtrasFeriado.Border.Class = "TextBoxBorder"
        Me.txtCodigoExtrasFeriado.Enabled = False
        Me.txtCodigoExtrasFeriado.Location = New System.Drawing.Point(183, 123)
        Me.txtCodigoExtrasFeriado.Name = "txtCodigoExtrasFeriado"
        Me.txtCodigoExtrasFeriado.Size = New System.Drawing.Size(54, 20)
        Me.txtCodigoExtrasFeriado.TabIndex = 22
        '
        'txtEtiquetaExtrasFeriado
        '
        '
        '
        '
        Me.txtEtiquetaExtrasFeriado.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaExtrasFeriado.Enabled = False
        Me.txtEtiquetaExtrasFeriado.Location = New System.Drawing.Point(41, 123)
        Me.txtEtiquetaExtrasFeriado.Name = "txtEtiquetaExtrasFeriado"
        Me.txtEtiquetaExtrasFeriado.Size = New System.Drawing.Size(136, 20)
        Me.txtEtiquetaExtrasFeriado.TabIndex = 21
        '
        'txtExpoExtrasId4
        '
        '
        '
        '
        Me.txtExpoExtrasId4.Border.Class = "TextBoxBorder"
        Me.txtExpoExtrasId4.Location = New System.Drawing.Point(340, 98)
        Me.txtExpoExtrasId4.Name = "txtExpoExtrasId4"
        Me.txtExpoExtrasId4.Size = New System.Drawing.Size(61, 20)
        Me.txtExpoExtrasId4.TabIndex = 15
        '
        'txtExpoExtrasId3
        '
        '
        '
        '
        Me.txtExpoExtrasId3.Border.Class = "TextBoxBorder"
        Me.txtExpoExtrasId3.Location = New System.Drawing.Point(340, 71)
        Me.txtExpoExtrasId3.Name = "txtExpoExtrasId3"
        Me.txtExpoExtrasId3.Size = New System.Drawing.Size(61, 20)
        Me.txtExpoExtrasId3.TabIndex = 10
        '
        'txtExpoNormales
        '
        '
        '
        '
        Me.txtExpoNormales.Border.Class = "TextBoxBorder"
        Me.txtExpoNormales.Location = New System.Drawing.Point(340, 45)
        Me.txtExpoNormales.Name = "txtExpoNormales"
        Me.txtExpoNormales.Size = New System.Drawing.Size(61, 20)
        Me.txtExpoNormales.TabIndex = 5
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX5.Location = New System.Drawing.Point(340, 28)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(63, 15)
        Me.LabelX5.TabIndex = 76
        Me.LabelX5.Text = "Exportacion"
        '
        'lblIDExtrasId4
        '
        Me.lblIDExtrasId4.AutoSize = True
        Me.lblIDExtrasId4.Location = New System.Drawing.Point(14, 102)
        Me.lblIDExtrasId4.Name = "lblIDExtrasId4"
        Me.lblIDExtrasId4.Size = New System.Drawing.Size(25, 15)
        Me.lblIDExtrasId4.TabIndex = 20
        Me.lblIDExtrasId4.Text = "lblID"
        '
        'iiTOLExtrasId4
        '
        '
        '
        '
        Me.iiTOLExtrasId4.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLExtrasId4.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLExtrasId4.Location = New System.Drawing.Point(290, 97)
        Me.iiTOLExtrasId4.Name = "iiTOLExtrasId4"
        Me.iiTOLExtrasId4.ShowUpDown = True
        Me.iiTOLExtrasId4.Size = New System.Drawing.Size(44, 20)
        Me.iiTOLExtrasId4.TabIndex = 14
        '
        'iiULExtrasId4
        '
        '
        '
        '
        Me.iiULExtrasId4.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULExtrasId4.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULExtrasId4.Location = New System.Drawing.Point(242, 98)
        Me.iiULExtrasId4.Name = "iiULExtrasId4"
        Me.iiULExtrasId4.ShowUpDown = True
        Me.iiULExtrasId4.Size = New System.Drawing.Size(44, 20)
        Me.iiULExtrasId4.TabIndex = 13
        '
        'txtCodigoExtrasId4
        '
        '
        '
        '
        Me.txtCodigoExtrasId4.Border.Class = "TextBoxBorder"
        Me.txtCodigoExtrasId4.Enabled = False
        Me.txtCodigoExtrasId4.Location = New System.Drawing.Point(183, 97)
        Me.txtCodigoExtrasId4.Name = "txtCodigoExtrasId4"
        Me.txtCodigoExtrasId4.Size = New System.Drawing.Size(54, 20)
        Me.txtCodigoExtrasId4.TabIndex = 12
        '
        'txtEtiquetaExtrasId4
        '
        '
        '
        '
        Me.txtEtiquetaExtrasId4.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaExtrasId4.Enabled = False
        Me.txtEtiquetaExtrasId4.Location = New System.Drawing.Point(41, 97)
        Me.txtEtiquetaExtrasId4.Name = "txtEtiquetaExtrasId4"
        Me.txtEtiquetaExtrasId4.Size = New System.Drawing.Size(136, 20)
        Me.txtEtiquetaExtrasId4.TabIndex = 11
        '
        'lblIDExtrasId3
        '
        Me.lblIDExtrasId3.AutoSize = True
        Me.lblIDExtrasId3.Location = New System.Drawing.Point(14, 76)
        Me.lblIDExtrasId3.Name = "lblIDExtrasId3"
        Me.lblIDExtrasId3.Size = New System.Drawing.Size(25, 15)
        Me.lblIDExtrasId3.TabIndex = 15
        Me.lblIDExtrasId3.Text = "lblID"
        '
        'iiTOLExtrasId3
        '
        '
        '
        '
        Me.iiTOLExtrasId3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLExtrasId3.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLExtrasId3.Location = New System.Drawing.Point(290, 71)
        Me.iiTOLExtrasId3.Name = "iiTOLExtrasId3"
        Me.iiTOLExtrasId3.ShowUpDown = True
        Me.iiTOLExtrasId3.Size = New System.Drawing.Size(44, 20)
        Me.iiTOLExtrasId3.TabIndex = 9
        '
        'iiULExtrasId3
        '
        '
        '
        '
        Me.iiULExtrasId3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULExtrasId3.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULExtrasId3.Location = New System.Drawing.Point(242, 72)
        Me.iiULExtrasId3.Name = "iiULExtrasId3"
        Me.iiULExtrasId3.ShowUpDown = True
        Me.iiULExtrasId3.Size = New System.Drawing.Size(44, 20)
        Me.iiULExtrasId3.TabIndex = 8
        '
        'txtCodigoExtrasId3
        '
        '
        '
        '
        Me.txtCodigoExtrasId3.Border.Class = "TextBoxBorder"
        Me.txtCodigoExtrasId3.Enabled = False
        Me.txtCodigoExtrasId3.Location = New System.Drawing.Point(183, 71)
        Me.txtCodigoExtrasId3.Name = "txtCodigoExtrasId3"
        Me.txtCodigoExtrasId3.Size = New System.Drawing.Size(54, 20)
        Me.txtCodigoExtrasId3.TabIndex = 7
        '
        'txtEtiquetaExtrasId3
        '
        '
        '
        '
        Me.txtEtiquetaExtrasId3.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaExtrasId3.Enabled = False
        Me.txtEtiquetaExtrasId3.Location = New System.Drawing.Point(41, 71)
        Me.txtEtiquetaExtrasId3.Name = "txtEtiquetaExtrasId3"
        Me.txtEtiquetaExtrasId3.Size = New System.Drawing.Size(136, 20)
        Me.txtEtiquetaExtrasId3.TabIndex = 6
        '
        'lblIDNormales
        '
        Me.lblIDNormales.AutoSize = True
        Me.lblIDNormales.Location = New System.Drawing.Point(14, 50)
        Me.lblIDNormales.Name = "lblIDNormales"
        Me.lblIDNormales.Size = New System.Drawing.Size(25, 15)
        Me.lblIDNormales.TabIndex = 10
        Me.lblIDNormales.Text = "lblID"
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.Location = New System.Drawing.Point(14, 28)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(14, 15)
        Me.lblX.TabIndex = 9
        Me.lblX.Text = "ID"
        '
        'iiTOLNormales
        '
        '
        '
        '
        Me.iiTOLNormales.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiTOLNormales.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiTOLNormales.Location = New System.Drawing.Point(290, 45)
        Me.iiTOLNormales.Name = "iiTOLNormales"
        Me.iiTOLNormales.ShowUpDown = True
        Me.iiTOLNormales.Size = New System.Drawing.Size(44, 20)
        Me.iiTOLNormales.TabIndex = 4
        '
        'iiULNormales
        '
        '
        '
        '
        Me.iiULNormales.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiULNormales.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiULNormales.Location = New System.Drawing.Point(242, 46)
        Me.iiULNormales.Name = "iiULNormales"
        Me.iiULNormales.ShowUpDown = True
        Me.iiULNormales.Size = New System.Drawing.Size(44, 20)
        Me.iiULNormales.TabIndex = 3
        '
        'txtCodigoNormales
        '
        '
        '
        '
        Me.txtCodigoNormales.Border.Class = "TextBoxBorder"
        Me.txtCodigoNormales.Enabled = False
        Me.txtCodigoNormales.Location = New System.Drawing.Point(183, 45)
        Me.txtCodigoNormales.Name = "txtCodigoNormales"
        Me.txtCodigoNormales.Size = New System.Drawing.Size(54, 20)
        Me.txtCodigoNormales.TabIndex = 2
        '
        'txtEtiquetaNormales
        '
        '
        '
        '
        Me.txtEtiquetaNormales.Border.Class = "TextBoxBorder"
        Me.txtEtiquetaNormales.Enabled = False
        Me.txtEtiquetaNormales.Location = New System.Drawing.Point(41, 45)
        Me.txtEtiquetaNormales.Name = "txtEtiquetaNormales"
        Me.txtEtiquetaNormales.Size = New System.Drawing.Size(136, 20)
        Me.txtEtiquetaNormales.TabIndex = 1
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX4.Location = New System.Drawing.Point(299, 28)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(25, 15)
        Me.LabelX4.TabIndex = 4
        Me.LabelX4.Text = "TOL"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX3.Location = New System.Drawing.Point(253, 28)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(17, 15)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = "UL"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(183, 28)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(56, 15)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Codigo (6)"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(41, 28)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(68, 15)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Etiqueta (20)"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(422, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(129, 22)
        Me.ToolStripLabel1.Text = "Datos de los conceptos"
        '
        'cmdBuscar
        '
        Me.cmdBuscar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdBuscar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdBuscar.Image = My.Resources.Resources.buscar3
        Me.cmdBuscar.ImageFixedSize = New System.Drawing.Size(15, 15)
        Me.cmdBuscar.Location = New System.Drawing.Point(349, 46)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(33, 20)
        Me.cmdBuscar.TabIndex = 26
        '
        'txtArchivoSSJJ
        '
        '
        '
        '
        Me.txtArchivoSSJJ.Border.Class = "TextBoxBorder"
        Me.txtArchivoSSJJ.Location = New System.Drawing.Point(14, 46)
        Me.txtArchivoSSJJ.Name = "txtArchivoSSJJ"
        Me.txtArchivoSSJJ.Size = New System.Drawing.Size(329, 20)
        Me.txtArchivoSSJJ.TabIndex = 25
        '
        'LabelX28
        '
        Me.LabelX28.AutoSize = True
        Me.LabelX28.Location = New System.Drawing.Point(14, 28)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(128, 15)
        Me.LabelX28.TabIndex = 24
        Me.LabelX28.Text = "Archivo exportacion SSJJ"
        '
        'panelParametros
        '
        Me.panelParametros.Controls.Add(Me.ToolStrip1)
        Me.panelParametros.Controls.Add(Me.cmdBuscar)
        Me.panelParametros.Controls.Add(Me.LabelX28)
        Me.panelParametros.Controls.Add(Me.txtArchivoSSJJ)
        Me.panelParametros.Location = New System.Drawing.Point(75, 11)
        Me.panelParametros.Name = "panelParametros"
        Me.panelParametros.Size = New System.Drawing.Size(422, 86)
        Me.panelParametros.TabIndex = 27
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(422, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripLabel2.Text = "Parametros"
        '
        'tsmBotones
        '
        Me.tsmBotones.AutoSize = False
        Me.tsmBotones.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tsmBotones.Dock = System.Windows.Forms.DockStyle.Left
        Me.tsmBotones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGrabar, Me.ToolStripSeparator1, Me.btnSalir})
        Me.tsmBotones.Location = New System.Drawing.Point(0, 0)
        Me.tsmBotones.Name = "tsmBotones"
        Me.tsmBotones.Size = New System.Drawing.Size(72, 280)
        Me.tsmBotones.TabIndex = 28
        Me.tsmBotones.Text = "ToolStrip3"
        '
        'btnGrabar
        '
        Me.btnGrabar.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btnGrabar.Image = My.Resources.Resources.grabar41
        Me.btnGrabar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(70, 76)
        Me.btnGrabar.Text = "Grabar"
        Me.btnGrabar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(70, 6)
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btnSalir.Image = My.Resources.Resources.salir11
        Me.btnSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(70, 64)
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'FormParametrosF22
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 280)
        Me.Controls.Add(Me.tsmBotones)
        Me.Controls.Add(Me.panelParametros)
        Me.Controls.Add(Me.panelConceptos)
        Me.Name = "FormParametrosF22"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Parametros Generales de Asistencia"
        Me.panelConceptos.ResumeLayout(False)
        Me.panelConceptos.PerformLayout()
        CType(Me.iiTOLExtrasFeriado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULExtrasFeriado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLExtrasId4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULExtrasId4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLExtrasId3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULExtrasId3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiTOLNormales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiULNormales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelParametros.ResumeLayout(False)
        Me.panelParametros.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tsmBotones.ResumeLayout(False)
        Me.tsmBotones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelConceptos As System.Windows.Forms.Panel
    Friend WithEvents txtExpoExtrasFeriado As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblIDExtrasFeriado As DevComponents.DotNetBar.LabelX
    Friend WithEvents iiTOLExtrasFeriado As DevComponents.Editors.IntegerInput
    Friend WithEvents iiULExtrasFeriado As DevComponents.Editors.IntegerInput
    Friend WithEvents txtCodigoExtrasFeriado As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtEtiquetaExtrasFeriado As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtExpoExtrasId4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtExpoExtrasId3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtExpoNormales As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblIDExtrasId4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents iiTOLExtrasId4 As DevComponents.Editors.IntegerInput
    Friend WithEvents iiULExtrasId4 As DevComponents.Editors.IntegerInput
    Friend WithEvents txtCodigoExtrasId4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtEtiquetaExtrasId4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblIDExtrasId3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents iiTOLExtrasId3 As DevComponents.Editors.IntegerInput
    Friend WithEvents iiULExtrasId3 As DevComponents.Editors.IntegerInput
    Friend WithEvents txtCodigoExtrasId3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtEtiquetaExtrasId3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblIDNormales As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblX As DevComponents.DotNetBar.LabelX
    Friend WithEvents iiTOLNormales As DevComponents.Editors.IntegerInput
    Friend WithEvents iiULNormales As DevComponents.Editors.IntegerInput
    Friend WithEvents txtCodigoNormales As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtEtiquetaNormales As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmdBuscar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtArchivoSSJJ As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX28 As DevComponents.DotNetBar.LabelX
    Friend WithEvents panelParametros As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsmBotones As System.Windows.Forms.ToolStrip
    Friend WithEvents btnGrabar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
End Class
