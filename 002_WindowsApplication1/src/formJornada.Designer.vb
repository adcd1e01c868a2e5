<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formJornada
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnGrabar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblCodigo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblDescripcion As System.Windows.Forms.ToolStripLabel
    Friend WithEvents grpPartida As System.Windows.Forms.GroupBox
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbJPExtP As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbJPExtI As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbJPExtA As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents grpCorrida As System.Windows.Forms.GroupBox
    Friend WithEvents cbJCExtP As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbJCExtI As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbJCExtA As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblNinguno As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTodos As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkDomingo As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkSabado As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkViernes As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkJueves As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkMiercoles As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkMartes As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkLunes As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX24 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX23 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Friend WithEvents grpDiasFijo As System.Windows.Forms.GroupBox
    Friend WithEvents intDias As DevComponents.Editors.IntegerInput
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblOperacion As System.Windows.Forms.ToolStripLabel
    Friend WithEvents grpFlexible As System.Windows.Forms.GroupBox
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX26 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX27 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX28 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbJFConcepto1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbJFConcepto3 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbJFConcepto2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX29 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtJCExtS As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJCExtE As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJCPauS As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJCPauE As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJCS1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJCE1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJCPauTiempo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJPExS As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJPExE As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJPS2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJPE2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJPS1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJPE1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJFEntradaTope As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJFCantidad3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJFCantidad2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJFCantidad1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtCambioDia As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtJFEntradaMinima As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
End Class
