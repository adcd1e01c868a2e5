' Scratch databases for the tests: PostgreSQL databases on the local server (role asistencia)
' and empty SQLite files standing for Access .mdb files.
Friend Module Bases

    ''' <summary>
    ''' Drops and recreates the database so each run starts empty; the name goes into the SQL
    ''' unquoted, so it must be a plain identifier.
    ''' </summary>
    Friend Function NuevaBasePG(nombre As String) As String
        Using c As New Npgsql.NpgsqlConnection("Host=127.0.0.1;Database=asistencia;Username=asistencia;Password=asistencia")
            c.Open()
            ' "with (force)" ends sessions still connected to the old database, which would
            ' otherwise block the drop.
            For Each orden As String In {"drop database if exists " & nombre & " with (force)", "create database " & nombre}
                Using cmd As New Npgsql.NpgsqlCommand(orden, c)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return nombre
    End Function

    Friend Function EjecutarPG(base As String, sql As String) As Object
        Using c As New Npgsql.NpgsqlConnection("Host=127.0.0.1;Username=asistencia;Password=asistencia;Database=" & base)
            c.Open()
            Using cmd As New Npgsql.NpgsqlCommand(sql, c)
                ' Gives the first column of the first row, or Nothing when no row comes back.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Friend Function NuevoMdb() As String
        Dim archivo = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
        ' A zero-byte file, which SQLite opens as an empty database.
        IO.File.WriteAllBytes(archivo, New Byte() {})
        Return archivo
    End Function

    Friend Function CadenaPG(base As String) As String
        Return "Provider=PostgreSQL OLE DB Provider;Data Source=127.0.0.1;location=" & base & ";User ID=asistencia;password=asistencia;"
    End Function

    Friend Function CadenaMdb(archivo As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & archivo & ";"
    End Function

End Module
