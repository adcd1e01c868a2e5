Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtClaveOrigen As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUsuarioOrigen As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBDorigen As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtServerOrigen As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBaseAccessOrigen As System.Windows.Forms.TextBox
    Friend WithEvents rbPGOrigen As System.Windows.Forms.RadioButton
    Friend WithEvents rbSQLOrigen As System.Windows.Forms.RadioButton
    Friend WithEvents rbAccessOrigen As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Tests the source connection picked by the radio buttons. It only reports success or the
    ''' provider's error and does not keep the connection for later use.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

        Dim sConectorDatosOrigen, sUsuario, sClave, sServer, sDB, sDataSource As String

        Dim conn As OleDb.OleDbConnection = New OleDb.OleDbConnection

        ' An Access source needs only the file path, so the server, database, user and password
        ' boxes are read only for SQL Server or PostgreSQL.
        If rbAccessOrigen.Checked Then
            sConectorDatosOrigen = "A"
            sDataSource = txtBaseAccessOrigen.Text
        ElseIf rbSQLOrigen.Checked Or rbPGOrigen.Checked Then
            sServer = txtServerOrigen.Text
            sUsuario = txtUsuarioOrigen.Text
            sClave = txtClaveOrigen.Text
            sDB = txtBDorigen.Text
        End If
        If rbSQLOrigen.Checked Then
            sConectorDatosOrigen = "S"
        End If
        If rbPGOrigen.Checked Then
            sConectorDatosOrigen = "P"
        End If

        If conn.State = ConnectionState.Open Then conn.Close()


        Try
            ' The one-letter code set above chooses the connection string format. Each provider
            ' names the same settings differently.
            Select Case sConectorDatosOrigen
                Case "A"
                    ' Jet 4.0 opens .mdb files and is only available to 32-bit processes.
                    conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDataSource & ";"
                Case "S"
                    ' Uses SQL Server authentication with the typed user and password, not Windows
                    ' authentication.
                    conn.ConnectionString = "Provider=SQLOLEDB;Server=" & sServer & ";Database=" & sDB & ";Uid=" & sUsuario & ";Pwd=" & sClave & ";"
                Case "P"
                    ' This provider takes the host as Data Source and the database name as
                    ' location.
                    conn.ConnectionString = "Provider=PostgreSQL OLE DB Provider;Data Source=" & sServer & ";location=" & sDB & ";User ID=" & sUsuario & ";password=" & sClave & ";"
            End Select

            conn.Open()
            MessageBox.Show("Conexion exitosa con la base de datos origen.", "Conexion a la base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex1 As OleDbException
            MessageBox.Show(ex1.Message, "Conexion con base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub


End Class
