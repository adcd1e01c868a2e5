<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formUsuarios
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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


    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents panelDatos As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbBuscarPor As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lvUsuarios As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents AccionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtDato As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtId As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtClave As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtLogin As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtApellido As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBaja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeleccionarTodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeleccionarNingunoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SallirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NuevoUsuarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BorrarUsuarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmBaja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelPermisos As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel8 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGrabar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBorrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGrabar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ebPermisos As DevComponents.DotNetBar.ExplorerBar
    Friend WithEvents ebGrupoSistema As DevComponents.DotNetBar.ExplorerBarGroupItem
    Friend WithEvents ebGrupoComunicacion As DevComponents.DotNetBar.ExplorerBarGroupItem
    Friend WithEvents ebGrupoPersonas As DevComponents.DotNetBar.ExplorerBarGroupItem
    Friend WithEvents ebGrupoAsistencia As DevComponents.DotNetBar.ExplorerBarGroupItem
    Friend WithEvents chkUsuarios As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkCfgComunicacion As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkEstaciones As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkRegistradores As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkDownload As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkUpload As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkGrupos As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkPersonas As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkCfgAsistencia As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkProcesos As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkConceptos As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkHorarios As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkJustificaciones As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkFeriados As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkCategorias As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkNovedades As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkMantenimiento As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkRegistros As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkMMDFichadas As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkMMDHorario As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkMMDJustificaciones As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkMMDOtros As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ebGrupoAccesos As DevComponents.DotNetBar.ExplorerBarGroupItem
    Friend WithEvents chkAccesosCFG As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkAccesosHorarios As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkAccesosAccesos As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkAccesosPerfiles As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkAccesosNotificaciones As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkVisitas As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkSincro As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkSistemasCfg As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkAccesosOperaciones As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkAuditoria As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkPersonasListado As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkAsistenciaReportes As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkVisitasManual As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkAccesosReportes As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkEnvioReportes As DevComponents.DotNetBar.CheckBoxItem
End Class
