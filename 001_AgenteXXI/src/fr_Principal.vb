' Declares a Windows Forms class whose public fields hold OleDb adapter and table pairs, a TCP
' client, counters and string arrays that other code of the partial class can read and set; the
' constructor only builds the designer components, and Dispose releases them.
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Drawing.Bitmap
Imports System.Globalization.CultureInfo
Imports System.Array

Imports DevComponents.DotNetBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fr_Principal
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Only this pair is created with the form; the other adapters and tables stay Nothing until
    ''' assigned.
    ''' </summary>
    Public datRel As New OleDb.OleDbDataAdapter
    Public dstRel As New DataTable
    Public datPer As OleDb.OleDbDataAdapter
    Public dstPer As DataTable
    Public datFic As OleDb.OleDbDataAdapter
    Public dstFic As DataTable
    Public datCmd As OleDb.OleDbDataAdapter
    Public dstCmd As DataTable
    Public datErr As OleDb.OleDbDataAdapter
    Public dstErr As DataTable
    Public sckTCP As TcpClient
    Public v_TimeOut As Int16
    Public v_Retrys As Int16
    Public v_Pausa As Boolean
    Public Iniciado As Boolean = False
    Public Rsp_ASCII As String
    Public Respuesta As String
    Public RegCom As String
    Public CantRegs As Integer = 0
    Public CantErr As Integer = 0
    Public CantDup As Integer = 0
    Public ProgresoLectura As String
    Public ProgresoIns As String
    Public MaxIdRel As Int16
    Public FecFic As String
    Public HorFic As String
    Public TarFic As String
    Public EveFic As String
    Public FicAct As String
    ''' <summary>
    ''' Declared without bounds, so both stay Nothing until a ReDim sizes them.
    ''' </summary>
    Public Fichadas(,) As String
    Public ErrTec(,) As Int16
    ''' <summary>
    ''' A bound of 4 gives five slots, indexes 0 to 4; Eventos(22) gives 23.
    ''' </summary>
    Public TipoError(4) As String
    Public TipoErrMon(4) As String
    Public Eventos(22) As String

    Public sCmdSeteoAcceso As String
    Public ilong As Integer

    'Delimitadores de las tramas del reloj
    Public Const STX As Char = Chr(2)
    Public Const ETX As Char = Chr(3)

    'Niveles de error de la consola (EdtMon)
    Public Enum ErrCod As Byte
        ''' <summary>
        ''' The enum has no member for 1.
        ''' </summary>
        Normal = 0
        Alerta = 2
    End Enum

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing unless assigned, so it is checked before Dispose.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
