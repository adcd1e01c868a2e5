''' <summary>
''' Holds one justification: code, description, the ExpoHoras, ExpoVeces and PagaHoras strings, an
''' Integer Premio, and Operacion and Cambio. Inicializar resets every field except Cambio.
''' </summary>
Public Class cJustificacion
    Public IDJustificacion As Long
    Public Codigo As String
    Public Descripcion As String
    Public ExpoHoras As String
    Public ExpoVeces As String
    Public PagaHoras As String
    Public Premio As Integer
    Public Operacion As Integer
    Public Cambio As Boolean

    Sub Inicializar()
        Me.IDJustificacion = -1
        Me.Codigo = ""
        Me.Descripcion = ""
        Me.ExpoHoras = ""
        Me.ExpoVeces = ""
        Me.PagaHoras = ""
        Me.Operacion = tVIEW
        Me.Premio = 0
    End Sub
End Class
