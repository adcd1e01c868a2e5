<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReportesAsis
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
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnEntradasSalidas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAnormalidades As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnResumenHoras As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFichaIndividual As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents panelComun As System.Windows.Forms.Panel
    Friend WithEvents panelAvanzados As System.Windows.Forms.Panel
    Friend WithEvents panelTitulo As System.Windows.Forms.Panel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDesde As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbAgrupacion1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblAgrupacion3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblAgrupacion2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblAgrupacion1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbPersonas As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbAgrupacion3 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbAgrupacion2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblCategoria As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbCategoria As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbOrden As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbAgrupadoPor As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTitulo As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblProcesando As DevComponents.DotNetBar.LabelX
    Friend WithEvents imgProcesando As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnReporte As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents cbJustificacion As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblJustificacion As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbAnormalidad As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblAnormalidad As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkTotalParcial As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cbEstadoAnormalidad As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblEstadoAnormalidad As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnSSJJ As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblSSJJArchivoDestino As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSSJJArchivoDestino As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents chkPantalla As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkExportarArchivo As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cbDetalleExpo As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbFormatoExpo As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblTipoExpo As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblFormato As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkSaltoPagina As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkLetter As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkConHorario As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkFormatoSimple As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkFormatoAsisPro As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkFichaInfNoc As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cbFormatoHoras As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblFormatoHoras As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkResHoInfReducido As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnHorasEntreFichadas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnEstadisticaAusentismo As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvJustificaciones As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkAgruparExpo As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkDetalladoPorPersona As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkFichaInfPausas As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents dtiHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtiDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkHelio As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPresentismo As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkConFichadas As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkPlantilla As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cbPlantillas As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtPlantilla As DevComponents.DotNetBar.Controls.TextBoxX
End Class
