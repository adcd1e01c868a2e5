''' <summary>
''' Holds one notification rule tied to a person, event and reader id, with mail and on-screen
''' switches and sender and recipient text. Inicializar resets every field except Activa, which
''' keeps its previous value, or False on a new object.
''' </summary>
Public Class cNotificacion
    Public idNotificacion As Long
    Public Activa As Boolean
    Public Descripcion As String
    Public Codigo As String
    Public AvisoMail As Boolean
    Public AvisoPantalla As Boolean
    Public Rtte As String
    Public Dtno As String
    Public Persona As Long
    Public Evento As Integer
    Public Registrador As Long
    Public Operacion As String
    Public Cambio As Boolean

    Public Sub Inicializar()
        idNotificacion = -1
        Descripcion = ""
        Codigo = ""
        AvisoMail = False
        AvisoPantalla = False
        Persona = -1
        Evento = -1
        Registrador = -1
        Operacion = tVIEW
        Cambio = False
        Rtte = ""
        Dtno = ""
    End Sub
End Class
