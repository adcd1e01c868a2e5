Imports System.Data.OleDb

' The OLE DB replacement (stubs/OleDb) on both targets that it hands on to.
Public Class OleDbTests

    <Theory>
    <InlineData("PostgreSQL")>
    <InlineData("Access")>
    Public Sub InsertaConParametrosYLeeConAdaptadorYLector(destino As String)
        ' Each case uses a fresh PostgreSQL database or an empty SQLite file behind a Jet
        ' connection string, so both targets run the same statements.
        Dim cn As New OleDbConnection(If(destino = "PostgreSQL", Bases.CadenaPG(Bases.NuevaBasePG("migrador_oledb")), Bases.CadenaMdb(Bases.NuevoMdb())))
        cn.Open()
        Dim cmd As New OleDbCommand("create table prueba (id integer, nombre varchar(50), alta date, activo boolean)", cn)
        cmd.ExecuteNonQuery()

        cmd.CommandText = "insert into prueba (id, nombre, alta, activo) values (?, ?, ?, ?)"
        ' Markers are positional, so the names "?" and "@nombre" are not matched; the Integer
        ' parameter is given the text "7", which has to be converted.
        cmd.Parameters.Add("?", OleDbType.Integer).Value = "7"
        ' A quote and a "?" inside a value must reach the table unchanged and not be read as a
        ' marker.
        cmd.Parameters.AddWithValue("@nombre", "O'Neil ?")
        cmd.Parameters.AddWithValue("@alta", New Date(2024, 3, 1))
        cmd.Parameters.AddWithValue("@activo", True)
        Assert.Equal(1, cmd.ExecuteNonQuery())

        ' A "?" inside quoted text is no parameter; text parameters meet columns of other types.
        Dim da As New OleDbDataAdapter("select id, nombre, alta, activo, 'a?b' as lit from prueba where id = ?", cn)
        da.SelectCommand.Parameters.AddWithValue("@id", "7")
        Dim t As New DataTable
        Assert.Equal(1, da.Fill(t))
        Assert.Equal(7, CInt(t.Rows(0)("id")))
        Assert.Equal("O'Neil ?", CStr(t.Rows(0)("nombre")))
        Assert.Equal(New Date(2024, 3, 1), CDate(t.Rows(0)("alta")))
        Assert.True(CBool(t.Rows(0)("activo")))
        ' DataTable column lookup falls back to a case-insensitive match, so "LIT" finds the
        ' column lit.
        Assert.Equal("a?b", CStr(t.Rows(0)("LIT")))

        ' Other commands run on the connection while a reader is open, as the programs do.
        Dim dr As OleDbDataReader = New OleDbCommand("select * from prueba", cn).ExecuteReader()
        Assert.True(dr.HasRows)
        While dr.Read()
            Assert.Equal("O'Neil ?", dr("NOMBRE"))
            Assert.Equal(1, CInt(New OleDbCommand("select count(*) from prueba where id = " & dr(0), cn).ExecuteScalar()))
        End While
        dr.Close()

        Dim txn = cn.BeginTransaction()
        ' cmd still holds the insert and its four parameters; the second row it adds is rolled
        ' back, leaving the count at 1.
        cmd.ExecuteNonQuery()
        txn.Rollback()
        Assert.Equal(1, CInt(New OleDbCommand("select count(*) from prueba", cn).ExecuteScalar()))

        Dim ex = Assert.Throws(Of OleDbException)(Sub() Call New OleDbCommand("select * from no_existe", cn).ExecuteReader())
        Assert.Contains("no_existe", ex.Message)
        cn.Close()
    End Sub

    ''' <summary>
    ''' The SQL Server provider is not registered and the .mdb path does not exist; both must
    ''' surface as an OleDbException carrying the provider's message.
    ''' </summary>
    <Theory>
    <InlineData("Provider=SQLOLEDB;Server=127.0.0.1;Database=asistencia;Uid=sa;Pwd=x;", "'SQLOLEDB' provider is not registered")>
    <InlineData("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=/tmp/no_existe.mdb;", "Could not find file")>
    Public Sub AbrirFallaConOleDbException(cadena As String, mensaje As String)
        Dim cn As New OleDbConnection(cadena)
        Dim ex = Assert.Throws(Of OleDbException)(Sub() cn.Open())
        Assert.Contains(mensaje, ex.Message)
        Assert.Equal(ConnectionState.Closed, cn.State)
    End Sub

End Class
