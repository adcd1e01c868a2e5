' Stand-in for JRO (Jet and Replication Objects), JetEngine.CompactDatabase. The program's Access
' files are SQLite files here (see the OLE DB replacement in stubs/OleDb), so compacting copies the
' source into a new destination file through SQLite's VACUUM INTO. As with Jet, the source must
' exist and the destination must not.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Public Class JetEngine

    Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
        Dim origen As String = Archivo(SourceConnection), destino As String = Archivo(Destconnection)
        If Not File.Exists(origen) Then Throw New FileNotFoundException("No se encuentra la base de datos.", origen)
        If File.Exists(destino) Then Throw New IOException("La base de datos ya existe: " & destino)
        Using cnx As New SqliteConnection(New DbConnectionStringBuilder From {{"Data Source", origen}}.ConnectionString)
            cnx.Open()
            Using cmd As New SqliteCommand("VACUUM INTO @destino", cnx)
                cmd.Parameters.AddWithValue("@destino", destino)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The file named by the Data Source of an OLE DB connection string.</summary>
    Private Shared Function Archivo(conexion As String) As String
        Dim b As New DbConnectionStringBuilder With {.ConnectionString = conexion}
        Return CStr(b("Data Source")).Replace("\"c, Path.DirectorySeparatorChar)
    End Function
End Class
