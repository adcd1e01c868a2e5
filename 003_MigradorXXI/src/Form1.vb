' A Windows form that tests OLE DB connections to a source database (Access, SQL Server or
' PostgreSQL) and a destination database (SQL Server or PostgreSQL), then copies table data from
' the source to the destination. fConexionOrigen and fConexionDestino turn the radio buttons and
' text boxes into a one-letter code and settings. fConexion builds an unopened connection from
' these, and the caller must open and close it. Button1 and Button2 hand that connection to
' pProbarConexion, while Button3 opens both and copies each table found in both databases, one
' line per table in lvSalida.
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

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        pProbarConexion(fConexionOrigen(), "Conexion exitosa con la base de datos origen.")
    End Sub

    ''' <summary>
    ''' Tests the destination connection picked by the radio buttons, as Button1 does for the source.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        pProbarConexion(fConexionDestino(), "Conexion exitosa con la base de datos destino.")
    End Sub

    ''' <summary>
    ''' Opening the connection is the whole test. If no radio button set a connection string, Open
    ''' throws InvalidOperationException, which is shown like a provider error. Close runs after
    ''' either caught outcome, and closing a connection that never opened is allowed.
    ''' </summary>
    Private Sub pProbarConexion(conn As OleDb.OleDbConnection, sMensaje As String)
        Try
            conn.Open()
            MessageBox.Show(sMensaje, "Conexion a la base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex1 As OleDbException
            MessageBox.Show(ex1.Message, "Conexion con base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Catch ex2 As InvalidOperationException
            MessageBox.Show(ex2.Message, "Conexion con base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        conn.Close()
    End Sub

    Private Function fConexionOrigen() As OleDb.OleDbConnection

        Dim sConectorDatosOrigen, sUsuario, sClave, sServer, sDB, sDataSource As String

        ' With no source radio button checked the code stays Nothing, so fConexion matches no case
        ' and returns a connection with no connection string.
        If rbAccessOrigen.Checked Then
            sConectorDatosOrigen = "A"
            sDataSource = txtBaseAccessOrigen.Text
        ElseIf rbSQLOrigen.Checked Or rbPGOrigen.Checked Then
            sServer = txtServerOrigen.Text
            sUsuario = txtUsuarioOrigen.Text
            sClave = txtClaveOrigen.Text
            sDB = txtBDorigen.Text
        End If
        ' SQL Server and PostgreSQL share the server, user, password and database boxes read
        ' above, so only the code differs.
        If rbSQLOrigen.Checked Then
            sConectorDatosOrigen = "S"
        End If
        If rbPGOrigen.Checked Then
            sConectorDatosOrigen = "P"
        End If

        Return fConexion(sConectorDatosOrigen, sDataSource, sServer, sDB, sUsuario, sClave)
    End Function

    Private Function fConexionDestino() As OleDb.OleDbConnection
        Dim sConectorDatosDestino As String
        ' The destination offers only server databases, so the data source argument is passed
        ' empty and ignored by both cases.
        If rbSQLdestino.Checked Then
            sConectorDatosDestino = "S"
        End If
        If rbPGdestino.Checked Then
            sConectorDatosDestino = "P"
        End If
        Return fConexion(sConectorDatosDestino, "", txtServerDestino.Text, txtBDdestino.Text, txtUsuarioDestino.Text, txtClaveDestino.Text)
    End Function

    Private Function fConexion(sConectorDatos As String, sDataSource As String, sServer As String, sDB As String, sUsuario As String, sClave As String) As OleDb.OleDbConnection

        Dim conn As OleDb.OleDbConnection = New OleDb.OleDbConnection

        ' The one-letter code chosen by the radio buttons picks the connection string format. Each
        ' provider names the same settings differently.
        Select Case sConectorDatos
            Case "A"
                conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDataSource & ";"
            Case "S"
                conn.ConnectionString = "Provider=SQLOLEDB;Server=" & sServer & ";Database=" & sDB & ";Uid=" & sUsuario & ";Pwd=" & sClave & ";"
            Case "P"
                ' This provider takes the host as Data Source and the database name as location.
                conn.ConnectionString = "Provider=PostgreSQL OLE DB Provider;Data Source=" & sServer & ";location=" & sDB & ";User ID=" & sUsuario & ";password=" & sClave & ";"
        End Select

        Return conn
    End Function

    ''' <summary>
    ''' Copies, for each table that both databases hold, the source's rows into the destination
    ''' column by column by name, and lists each table with the rows copied or the error that
    ''' stopped it.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        ' Only OleDbException is caught here. If the destination fails to open, the already opened
        ' source is closed before leaving.
        Dim connOrigen As OleDb.OleDbConnection = fConexionOrigen()
        Dim connDestino As OleDb.OleDbConnection = fConexionDestino()

        Try
            connOrigen.Open()
            connDestino.Open()
        Catch ex1 As OleDbException
            MessageBox.Show(ex1.Message, "Conexion con base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            connOrigen.Close()
            Exit Sub
        End Try

        lvSalida.Items.Clear()
        ' The restriction array filters on catalog, schema, name and type; only type is set, so
        ' views and system tables are left out. The destination list is read once, and each source
        ' name is matched with quotes doubled, so O'Brien becomes 'O''Brien'.
        Dim oTablasDestino As DataTable = connDestino.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
        For Each oTabla As DataRow In connOrigen.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"}).Rows
            Dim sTabla As String = oTabla("TABLE_NAME")
            If oTablasDestino.Select("TABLE_NAME = '" & sTabla.Replace("'", "''") & "'").Length = 0 Then Continue For

            ' Declared outside the Try so the error line can report how many rows went in before
            ' the failure. Rows inserted before an error stay in the destination.
            Dim nFilas As Integer = 0
            Try
                Dim oOrigen As New DataTable
                Dim oDestino As New DataTable
                Dim oAdaptador As New OleDbDataAdapter("select * from " & sTabla, connOrigen)
                oAdaptador.Fill(oOrigen)
                ' The false condition returns no rows but still fills the destination's column
                ' list.
                oAdaptador = New OleDbDataAdapter("select * from " & sTabla & " where 1 = 0", connDestino)
                oAdaptador.Fill(oDestino)

                ' Only the columns that the destination table also holds are copied.
                Dim sColumnas As New List(Of String)
                For Each oColumna As DataColumn In oOrigen.Columns
                    If oDestino.Columns.Contains(oColumna.ColumnName) Then sColumnas.Add(oColumna.ColumnName)
                Next

                ' OLE DB binds "?" placeholders by position, so parameters must be added in the
                ' order of sColumnas, and the "@" names play no part. For columns id and nombre
                ' this builds "insert into T (id, nombre) values (?, ?)".
                Dim oCmd As New OleDbCommand("insert into " & sTabla & " (" & String.Join(", ", sColumnas) & ") values (" & String.Join(", ", sColumnas.ConvertAll(Function(c) "?")) & ")", connDestino)
                For Each oFila As DataRow In oOrigen.Rows
                    ' One command is reused for all rows, so its parameters are cleared and
                    ' refilled for each row.
                    oCmd.Parameters.Clear()
                    For Each sColumna As String In sColumnas
                        oCmd.Parameters.AddWithValue("@" & sColumna, oFila(sColumna))
                    Next
                    ' ExecuteNonQuery returns the rows affected, normally 1 per insert, which is
                    ' added to the count.
                    nFilas += oCmd.ExecuteNonQuery()
                Next
                ' PostgreSQL: each serial column's sequence goes past the largest id copied, so new rows get the next one.
                If rbPGdestino.Checked Then
                    ' For each column of the table that owns a serial sequence, the row is turned
                    ' into JSON to read that column by name, and its largest value becomes the
                    ' sequence's current value. For ids 1 to 40 the sequence is set to 40, so the
                    ' next insert gets 41. The table name is bound as a parameter and cast to
                    ' regclass.
                    oCmd = New OleDbCommand("select setval(s, max((to_jsonb(t) ->> attname)::bigint)) from " & sTabla & " t, pg_attribute, pg_get_serial_sequence(attrelid::regclass::text, attname) s where attrelid = ?::regclass and not attisdropped and s is not null group by s, attname", connDestino)
                    oCmd.Parameters.AddWithValue("@tabla", sTabla)
                    oCmd.ExecuteNonQuery()
                End If
                ' lvSalida was cleared before the loop, so it shows only this run's tables.
                lvSalida.Items.Add(sTabla & ": " & nFilas & " registros copiados.")
            Catch ex1 As OleDbException
                lvSalida.Items.Add(sTabla & ": error despues de " & nFilas & " registros: " & ex1.Message)
            End Try
        Next

        connOrigen.Close()
        connDestino.Close()

    End Sub

    ''' <summary>
    ''' Closing the form ends this window.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub


End Class
