' Declares the controls of a Windows Forms dialog as fields of a designer-generated partial class,
' along with a few non-visual members: an ActiveX control wrapper, a list of video sources and an
' image. Every control field is Friend WithEvents, so other parts of this partial class can attach
' handlers with Handles clauses, and other code in the same assembly can reach the controls
' directly. These fields stay Nothing until something assigns them, except upFPClock, which is
' created when the form is constructed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class formPersonas
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one of them moves any
    ''' Handles-clause event hookups to that new control; a control of a different type also needs
    ''' its declared type changed here.
    ''' </summary>
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStrip6 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvRelojesAsistencia As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkPenDrive As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkCaras As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btnMasOperaciones As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelMasOperaciones As System.Windows.Forms.Panel
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStrip7 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel8 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMOAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSIMO As System.Windows.Forms.CheckBox
    Friend WithEvents optDesactivar As System.Windows.Forms.RadioButton
    Friend WithEvents optActivar As System.Windows.Forms.RadioButton
    Friend WithEvents chkExtrasMO As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbCategoriaMO As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbHorarioMO As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkBWViejos As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents txtCUIL As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkPyUMO As System.Windows.Forms.CheckBox
    Friend WithEvents cbAg1MO As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblAg1MO As System.Windows.Forms.Label
    Friend WithEvents lblBorrarRostro As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkEmpleados As System.Windows.Forms.CheckBox
    Friend WithEvents chk500 As System.Windows.Forms.CheckBox
    Friend WithEvents txtVencimiento2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtVencimiento1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents dtiInicioRotacionMO As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dtiFechaAltaMO As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cbAg3MO As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblAg3MO As System.Windows.Forms.Label
    Friend WithEvents cbAg2MO As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblAg2MO As System.Windows.Forms.Label
    Friend WithEvents chkBajas As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' An ActiveX control wrapper. Like the controls above, it is declared WithEvents, so its
    ''' events can be handled through Handles clauses in the rest of the class.
    ''' </summary>
    Friend WithEvents upSBXPC As AxSBXPCLib.AxSBXPC
    ''' <summary>
    ''' An AForge collection of DirectShow filter entries. It stays Nothing until it is assigned, so
    ''' reading it before then throws a NullReferenceException.
    ''' </summary>
    Private FUENTES As AForge.Video.DirectShow.FilterInfoCollection
    ''' <summary>
    ''' A Dim at class level is Private. This Bitmap starts as Nothing, so code must check it before
    ''' drawing or saving.
    ''' </summary>
    Dim IMAGEN As Bitmap
    ''' <summary>
    ''' The field initializer creates this object each time a formPersonas is constructed, before
    ''' the constructor body runs. It is not declared WithEvents, so Handles clauses cannot wire its
    ''' events.
    ''' </summary>
    Dim upFPClock As New FP_CLOCKLib.FP_CLOCK

End Class
