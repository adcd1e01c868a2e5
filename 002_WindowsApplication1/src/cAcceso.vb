''' <summary>
''' Holds one access entry and its list of cRegistrador readers; Inicializar must run before readers
''' are added, because ListaRegistradores is Nothing until it creates the empty list.
''' </summary>
Public Class cAcceso
    Public idAcceso As Long
    Public Descripcion As String
    Public Codigo As String
    Public ListaRegistradores As List(Of cRegistrador)
    Public Operacion As String
    Public Cambio As Boolean

    Sub Inicializar()
        Me.idAcceso = -1
        Me.Descripcion = ""
        Me.Codigo = ""
        Me.Operacion = tVIEW
        Me.Cambio = False
        Me.ListaRegistradores = New List(Of cRegistrador)
    End Sub
End Class
