' Declares the designer half of a visitor-access form. Its fields hold a searchable person list,
' toolbars, a context menu and a main menu with matching new, edit, delete, save, cancel and
' manual entry/exit commands, an editing panel with text boxes, combo boxes and date pickers, and
' a camera picture box with activate, capture and deactivate buttons. Each control is a Friend
' WithEvents field, so handlers can bind to it with Handles clauses. The constructor only calls
' InitializeComponent, so any setup that touches these controls has to run after that call.
' Dispose releases the components container first and then the base form.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports DevComponents.DotNetBar

Imports WindowsApplication1.ClassModule
Imports AForge.Video.DirectShow
Imports System.Drawing.Imaging
Imports ZXing
Imports ZXing.Common


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormAccesosGestionVisitas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-created components. Dispose checks it for Nothing because the shown
    ''' code never assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' AForge collection of DirectShow filter descriptions, such as video input devices. It is
    ''' private, so only code inside this class can read or replace it.
    ''' </summary>
    Private FUENTES As FilterInfoCollection
    ''' <summary>
    ''' Bitmap held by the form. Bitmap wraps a GDI+ image and implements IDisposable.
    ''' </summary>
    Private IMAGENFOTO As Bitmap

    ''' <summary>
    ''' Every control from here on is Friend WithEvents. Any code in the assembly can reach it, and
    ''' assigning a new instance to the field moves its Handles bindings to that instance.
    ''' </summary>
    Friend WithEvents panelListaPersonas As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbBuscarPor As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtBuscar As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lvPersonas As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents panelBusquedaPesona As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnGrabar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBorrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelEdicion As System.Windows.Forms.Panel
    Friend WithEvents lblTipoPersona As System.Windows.Forms.Label
    Friend WithEvents cbTipoPersona As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblPerfilAcceso As System.Windows.Forms.Label
    Friend WithEvents cbPerfilesAccesos As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblHuellas As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtFechaAlta As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblAgrupacion1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the image it showed before.
    ''' </summary>
    Friend WithEvents pbCamara As System.Windows.Forms.PictureBox
    Friend WithEvents txtIDEnroll As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtApellido As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cbAgrupacion1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtLegajo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtIDPersona As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' The context menu items and the main menu items are separate ToolStripMenuItem objects. A
    ''' command reached from several places needs each item listed in its handler's Handles clause,
    ''' or a separate handler for each.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmTodas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmNinguna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmNueva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmBorrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmGrabar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCancelar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmEntradaManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSalidaManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNueva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBorrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGrabar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCancelar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEntradaM As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalidaM As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cbDestinoVisita As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtEmpresaVisita As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblVencimiento2 As System.Windows.Forms.Label
    Friend WithEvents lblVencimiento1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblEmpleadosVisitas As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' DotNetBar ButtonX controls. They raise the standard Click event like ordinary buttons.
    ''' </summary>
    Friend WithEvents btnWebCamCapturar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnWebCamDesactivar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnWebCamActivar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblInfoFoto As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblNinguna As System.Windows.Forms.LinkLabel
    Friend WithEvents blbTodas As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' A standard DateTimePicker always holds a DateTime in Value. An empty date can only be
    ''' represented through Checked when ShowCheckBox is enabled.
    ''' </summary>
    Friend WithEvents dtiFechaAlta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtiVencimiento2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtiVencimiento1 As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Parameterless constructor. It builds the controls through InitializeComponent and does
    ''' nothing else.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Marks the method as non-user code, so the debugger steps over it by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the components
        ' container throws.
        Try
            ' When disposing is False, the call comes from the finalizer. Managed objects are left
            ' alone in that case because they may already have been finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last, so the form releases its own resources and child controls after the
            ' components container has been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
