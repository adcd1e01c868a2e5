' Stands in for System.Data.OleDb and the OLE DB providers the programs name (Windows components;
' Mono's own System.Data.OleDb throws NotImplementedException). "PostgreSQL OLE DB Provider" hands
' on to Npgsql, "Microsoft.Jet.OLEDB.4.0" to an SQLite file through Mono.Data.Sqlite; any other
' provider is not registered here. "?" markers become the target's parameters, in order.
Imports System.ComponentModel
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        VarChar = 200
        VarWChar = 202
        LongVarWChar = 203
    End Enum

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbException
        Inherits DbException

        Friend Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ' Any error of the target reaches the caller as an OleDbException with the target's message.
        Friend Shared Function Desde(ex As Exception) As Exception
            If TypeOf ex Is OleDbException Then Return ex
            Return New OleDbException(ex.Message, ex)
        End Function
    End Class

    Public Class OleDbConnection
        Inherits Component

        Public Property ConnectionString As String
        Friend Destino As DbConnection
        Friend Fabrica As DbProviderFactory

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Destino Is Nothing Then Return ConnectionState.Closed
                Return Destino.State
            End Get
        End Property

        Public Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("La conexion ya esta abierta.")
            Dim datos As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Dim proveedor = Valor(datos, "Provider")
            Try
                Select Case proveedor.ToLowerInvariant()
                    Case "postgresql ole db provider"
                        Fabrica = Npgsql.NpgsqlFactory.Instance
                        Dim pg As New Npgsql.NpgsqlConnectionStringBuilder With {
                            .Host = Valor(datos, "Data Source"), .Database = Valor(datos, "location"),
                            .Username = Valor(datos, "User ID"), .Password = Valor(datos, "password")}
                        Destino = New Npgsql.NpgsqlConnection(pg.ConnectionString)
                    Case "microsoft.jet.oledb.4.0"
                        Dim archivo = Valor(datos, "Data Source").Replace("\"c, IO.Path.DirectorySeparatorChar)
                        If Not IO.File.Exists(archivo) Then Throw New IO.FileNotFoundException("Could not find file '" & archivo & "'.")
                        Fabrica = Mono.Data.Sqlite.SqliteFactory.Instance
                        Dim sq As New DbConnectionStringBuilder From {{"Data Source", archivo}}
                        Destino = New Mono.Data.Sqlite.SqliteConnection(sq.ConnectionString)
                    Case Else
                        Throw New InvalidOperationException("The '" & proveedor & "' provider is not registered on the local machine.")
                End Select
                Destino.Open()
            Catch ex As Exception
                ' Every failure, an unregistered provider included, leaves here as an
                ' OleDbException, whereas the real OleDbConnection throws
                ' InvalidOperationException for a provider that is not registered.
                Throw OleDbException.Desde(ex)
            End Try
        End Sub

        Private Shared Function Valor(datos As DbConnectionStringBuilder, clave As String) As String
            Dim v As Object = Nothing
            If datos.TryGetValue(clave, v) Then Return CStr(v)
            Return ""
        End Function

        Public Sub Close()
            If Destino IsNot Nothing Then Destino.Close()
        End Sub

        ' Only the user tables (OleDbSchemaGuid.Tables restricted to TABLE_TYPE "TABLE") are asked for.
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            ' The schema Guid and the restrictions are ignored: the table holds only a TABLE_NAME
            ' column of user tables, whereas the real method returns the provider's full schema
            ' rowset filtered by the restrictions.
            Dim t As New DataTable
            Dim sql = "select name as TABLE_NAME from sqlite_master where type = 'table' and name not like 'sqlite_%'"
            If TypeOf Destino Is Npgsql.NpgsqlConnection Then
                sql = "select table_name as ""TABLE_NAME"" from information_schema.tables where table_schema = current_schema() and table_type = 'BASE TABLE'"
            End If
            Call New OleDbCommand(sql, Me).Llenar(t)
            Return t
        End Function

        Public Function BeginTransaction() As OleDbTransaction
            Try
                Return New OleDbTransaction(Destino.BeginTransaction())
            Catch ex As Exception
                Throw OleDbException.Desde(ex)
            End Try
        End Function
    End Class

    Public Class OleDbTransaction
        Private ReadOnly Destino As DbTransaction

        Friend Sub New(destino As DbTransaction)
            Me.Destino = destino
        End Sub

        Public Sub Commit()
            Try
                Destino.Commit()
            Catch ex As Exception
                Throw OleDbException.Desde(ex)
            End Try
        End Sub

        Public Sub Rollback()
            Try
                Destino.Rollback()
            Catch ex As Exception
                Throw OleDbException.Desde(ex)
            End Try
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property OleDbType As OleDbType
        Public Property Value As Object
        Friend Tipado As Boolean
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Overloads Function Add(parameterName As String, oleDbType As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .OleDbType = oleDbType, .Tipado = True}
            Add(p)
            Return p
        End Function

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Inherits Component

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        ''' <summary>
        ''' Never read by this stub; the real command throws InvalidOperationException when its
        ''' connection has a pending transaction and this property is not set to it.
        ''' </summary>
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' The target's command: each "?" outside quoted text becomes @pN, bound to the N-th parameter.
        ' The target runs every command inside the connection's open transaction by itself.
        Private Function Destino() As DbCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("El comando requiere una conexion abierta.")
            End If
            Dim c = Connection.Destino.CreateCommand()
            Dim sql As New Text.StringBuilder
            Dim comilla As Char = Nothing
            Dim n = 0
            For Each ch In If(CommandText, "")
                If comilla <> Nothing Then
                    If ch = comilla Then comilla = Nothing
                ElseIf ch = "'"c OrElse ch = """"c Then
                    comilla = ch
                ElseIf ch = "?"c Then
                    n += 1
                    sql.Append("@p" & n)
                    Continue For
                End If
                sql.Append(ch)
            Next
            c.CommandText = sql.ToString()
            n = 0
            For Each p In Parameters
                n += 1
                Dim d = c.CreateParameter()
                d.ParameterName = "@p" & n
                d.Value = If(p.Value, DBNull.Value)
                If p.Tipado AndAlso d.Value IsNot DBNull.Value Then
                    d.Value = If(p.OleDbType = OleDbType.Integer, CObj(CInt(d.Value)), CStr(d.Value))
                End If
                ' Text goes to PostgreSQL untyped, so it takes the type of the column it meets.
                If TypeOf d.Value Is String AndAlso TypeOf d Is Npgsql.NpgsqlParameter Then
                    DirectCast(d, Npgsql.NpgsqlParameter).NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Unknown
                End If
                c.Parameters.Add(d)
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Try
                Using c = Destino()
                    Return c.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                ' Destino runs inside the Try here and in ExecuteScalar and Llenar, so a missing
                ' or closed connection comes out as an OleDbException, whereas the real command
                ' throws InvalidOperationException.
                Throw OleDbException.Desde(ex)
            End Try
        End Function

        Public Function ExecuteScalar() As Object
            Try
                Using c = Destino()
                    Return c.ExecuteScalar()
                End Using
            Catch ex As Exception
                Throw OleDbException.Desde(ex)
            End Try
        End Function

        ' The rows are read whole, so other commands can run on the connection while the reader is open.
        Public Function ExecuteReader() As OleDbDataReader
            Dim t As New DataTable
            Llenar(t)
            Return New OleDbDataReader(t.CreateDataReader())
        End Function

        Friend Function Llenar(t As DataTable) As Integer
            Try
                Using c = Destino()
                    Dim a = Connection.Fabrica.CreateDataAdapter()
                    a.SelectCommand = c
                    Return a.Fill(t)
                End Using
            Catch ex As Exception
                Throw OleDbException.Desde(ex)
            End Try
        End Function
    End Class

    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly Filas As DataTableReader

        Friend Sub New(filas As DataTableReader)
            Me.Filas = filas
        End Sub

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return Filas(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return Filas(ordinal)
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Filas.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return Filas.Read()
        End Function

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return Filas.IsClosed
            End Get
        End Property

        Public Sub Close()
            Filas.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits Component

        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ' As the real adapter, a closed connection is opened for the fill and closed again.
        Public Function Fill(dataTable As DataTable) As Integer
            ' A SelectCommand or connection left as Nothing fails here with
            ' NullReferenceException, whereas the real Fill throws InvalidOperationException
            ' saying which property has not been initialized.
            Dim cerrada = SelectCommand.Connection.State <> ConnectionState.Open
            If cerrada Then SelectCommand.Connection.Open()
            Try
                Return SelectCommand.Llenar(dataTable)
            Finally
                If cerrada Then SelectCommand.Connection.Close()
            End Try
        End Function
    End Class

End Namespace
