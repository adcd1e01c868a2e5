''' <summary>
''' Models an access profile as a description plus a list of detail rows, each linking a reader id
''' to two horario ids. Both classes' Inicializar set their ids to -1. Only cPerfilAcceso's creates
''' the empty ListaDetalle, which is Nothing before that.
''' </summary>
Public Class cPerfilAccesoDetalle
    Public IdReloj As Long
    Public IdHorario1 As Long
    Public Idhorario2 As Long

    Public Sub Inicializar()
        Me.IdReloj = -1
        Me.IdHorario1 = -1
        Me.Idhorario2 = -1
    End Sub
End Class
Public Class cPerfilAcceso
    Public idPerfil As Long
    Public Descripcion As String
    Public ListaDetalle As List(Of cPerfilAccesoDetalle)

    Public Cambio As Boolean
    Public Operacion As String

    Sub Inicializar()
        Me.idPerfil = -1
        Me.Descripcion = ""
        Me.ListaDetalle = New List(Of cPerfilAccesoDetalle)
        Me.Cambio = False
        Me.Operacion = tVIEW
    End Sub
End Class
