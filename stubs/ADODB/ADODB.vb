' Stand-in for ADODB (ActiveX Data Objects): Connection and Recordset hand on to the OLE DB
' replacement (stubs/OleDb). Like it, this is source that the program compiles in, since those
' classes live in the program. A recordset reads all its rows when opened. Only the members that
' the program and the Excel stand-in call.

Namespace Global.ADODB

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Enum CursorTypeEnum
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockOptimistic = 3
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Friend ReadOnly Conexion As New Global.System.Data.OleDb.OleDbConnection

        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer

        Public ReadOnly Property ConnectionString As String
            Get
                Return Conexion.ConnectionString
            End Get
        End Property

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(Conexion.State = Global.System.Data.ConnectionState.Open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public Sub Open(ConnectionString As String)
            Conexion.ConnectionString = ConnectionString
            Conexion.Open()
        End Sub

        Public Sub Close()
            Conexion.Close()
        End Sub
    End Class

    Public Class Recordset
        Friend Tabla As Global.System.Data.DataTable
        Friend Posicion As Integer

        ''' <summary>
        ''' CursorType and LockType are ignored here; in ADODB they choose the cursor and the
        ''' locking.
        ''' </summary>
        Public Sub Open(Source As String, ActiveConnection As Connection, CursorType As CursorTypeEnum, LockType As LockTypeEnum)
            If ActiveConnection.Conexion.State <> Global.System.Data.ConnectionState.Open Then
                Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            End If
            tabla = New Global.System.Data.DataTable
            Call New Global.System.Data.OleDb.OleDbDataAdapter(Source, ActiveConnection.Conexion).Fill(tabla)
            posicion = 0
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(Tabla Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return posicion >= tabla.Rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            ' At EOF this just moves further, where ADODB raises an error.
            posicion += 1
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Public Sub Close()
            tabla = Nothing
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly rs As Recordset

        Friend Sub New(rs As Recordset)
            Me.rs = rs
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return rs.Tabla.Columns.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Field
            Get
                ' Only a numeric index is accepted here; ADODB's Fields also takes a field name.
                Return New Field(rs, Index)
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly rs As Recordset, indice As Integer

        Friend Sub New(rs As Recordset, indice As Integer)
            Me.rs = rs : Me.indice = indice
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return rs.Tabla.Columns(indice).ColumnName
            End Get
        End Property

        ''' <summary>
        ''' Read-only here, while ADODB's Field.Value can be assigned.
        ''' </summary>
        Public ReadOnly Property Value As Object
            Get
                Return rs.Tabla.Rows(rs.Posicion)(indice)
            End Get
        End Property
    End Class
End Namespace
